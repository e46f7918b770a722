/*
 * serialpty: stand-in for the modem-control lines of a serial port, for the device stand-in
 * (stubs/DeviceStandIn). Not part of the suite's programs.
 *
 * The simulated unit sits on a pseudo-terminal, which has no DTR/RTS/CTS/DSR lines: the kernel
 * refuses TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC on it, and Mono's SerialPort.Open() (which sets DTR
 * and RTS) then fails. Preloaded (LD_PRELOAD) into the program that opens the port, this library
 * answers those requests for a terminal that refuses them, from one set of lines kept per process.
 * Every other ioctl, and these on a real serial port, go to the C library unchanged.
 * Build: gcc -shared -fPIC -o libserialpty.so serialpty.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <unistd.h>
#include <sys/ioctl.h>

/* A unit that is switched on and cabled: carrier, DSR and CTS up. */
static int modem_lines = TIOCM_CAR | TIOCM_DSR | TIOCM_CTS;

int ioctl(int fd, unsigned long request, ...)
{
	static int (*real_ioctl)(int, unsigned long, ...);
	va_list args;
	void *arg;
	int result, saved;

	va_start(args, request);
	arg = va_arg(args, void *);
	va_end(args);
	if (!real_ioctl)
		real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

	result = real_ioctl(fd, request, arg);
	if (result != -1 || (errno != ENOTTY && errno != EINVAL))
		return result;
	saved = errno;
	if (!isatty(fd)) {
		errno = saved;
		return result;
	}
	switch (request) {
	case TIOCMGET: *(int *)arg = modem_lines; return 0;
	case TIOCMSET: modem_lines = *(int *)arg; return 0;
	case TIOCMBIS: modem_lines |= *(int *)arg; return 0;
	case TIOCMBIC: modem_lines &= ~*(int *)arg; return 0;
	}
	errno = saved;
	return result;
}
