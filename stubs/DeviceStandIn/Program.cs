// Device stand-in: a simulated unit (APU) on a pseudo-terminal, for running SpiderConfig, SpiderView,
// ConfigScreen and 009's SPIDeR without the hardware. Not part of the product.
//
//   mono DeviceStandIn.exe [--firmware 2.13.41] [--quit-on-eof]
//
// It takes the lock file /tmp/spider-device-standin.lock (waiting while another stand-in holds it),
// opens a pseudo-terminal, links it as /dev/ttyUSB<n> so that SerialPort.GetPortNames() lists it, and
// prints that name as the first word of its first line. Ctrl+C, or the end of its standard input
// with --quit-on-eof, removes the link and stops it. A program opens the port only when started
// with LD_PRELOAD=libserialpty.so (stubs/serialpty), which sits beside this program. A line typed on
// its standard input, "fibres 350 900", says which zone fibres are connected (Unit.Connect).
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;

namespace DeviceStandIn
{
	static class Program
	{
		const string LockFile = "/tmp/spider-device-standin.lock";
		static string link, pts;

		static int Main(string[] args)
		{
			bool quitOnEof = false;
			var firmware = new Version(2, 13, 41);
			for (int i = 0; i < args.Length; i++)
			{
				if (args[i] == "--quit-on-eof")
					quitOnEof = true;
				else if (args[i] == "--firmware" && i + 1 < args.Length && Version.TryParse(args[i + 1], out firmware))
					i++;
				else
				{
					Console.Error.WriteLine("usage: mono DeviceStandIn.exe [--firmware X.Y.Z] [--quit-on-eof]");
					return 2;
				}
			}

			int lockFd = Libc.open(LockFile, Libc.O_RDWR | Libc.O_CREAT, 0x1B6);
			if (Libc.flock(lockFd, Libc.LOCK_EX | Libc.LOCK_NB) != 0)
			{
				Console.Error.WriteLine("Waiting for the stand-in that holds " + LockFile + " ...");
				Libc.flock(lockFd, Libc.LOCK_EX);
			}

			int master = Libc.posix_openpt(Libc.O_RDWR | Libc.O_NOCTTY);
			if (master < 0 || Libc.grantpt(master) != 0 || Libc.unlockpt(master) != 0)
				throw new IOException("No pseudo-terminal: error " + Marshal.GetLastWin32Error());
			pts = Marshal.PtrToStringAnsi(Libc.ptsname(master));
			// Kept open so that the terminal stays up and raw between the programs' opens.
			int slave = Libc.open(pts, Libc.O_RDWR | Libc.O_NOCTTY, 0);
			var termios = new byte[256];
			Libc.tcgetattr(slave, termios);
			Libc.cfmakeraw(termios);
			Libc.tcsetattr(slave, 0, termios);
			link = LinkName();
			if (Libc.symlink(pts, link) != 0)
				throw new IOException("Cannot link " + link + ": error " + Marshal.GetLastWin32Error());

			var unit = new Unit(data => Write(master, data)) { Firmware = firmware };
			Console.CancelKeyPress += (s, e) => Quit();
			Console.WriteLine("{0} ({1}): simulated FD525 unit, firmware {2}. Ctrl+C stops it.", link, pts, firmware);
			new Thread(() =>
			{
				for (string typed; (typed = Console.In.ReadLine()) != null; )
					Console.WriteLine(unit.Connect(typed));
				if (quitOnEof)
					Quit();
			}) { IsBackground = true }.Start();

			var buffer = new byte[4096];
			var line = new StringBuilder();
			char last = '\0';
			while (true)
			{
				int n = (int)Libc.read(master, buffer, (IntPtr)buffer.Length);
				if (n <= 0)
				{
					Thread.Sleep(50);
					continue;
				}
				for (int i = 0; i < n; i++)
				{
					// A line ends with CR, LF or CRLF; an empty line counts too (it ends a stream).
					char c = (char)buffer[i];
					if (c != '\r' && c != '\n')
						line.Append(c);
					else if (c == '\r' || last != '\r')
					{
						unit.Dispatch(line.ToString());
						line.Clear();
					}
					last = c;
				}
			}
		}

		/// <summary>The first /dev/ttyUSB&lt;n&gt; that is free or a stand-in's leftover link.</summary>
		static string LinkName()
		{
			for (int n = 0; ; n++)
			{
				string name = "/dev/ttyUSB" + n;
				var target = new byte[256];
				if ((int)Libc.readlink(name, target, (IntPtr)target.Length) > 0)
				{
					if (Encoding.ASCII.GetString(target).StartsWith("/dev/pts/"))
					{
						Libc.unlink(name);
						return name;
					}
				}
				else if (!File.Exists(name))
					return name;
			}
		}

		static void Write(int fd, byte[] data)
		{
			for (int done = 0; done < data.Length; )
			{
				byte[] rest = new byte[data.Length - done];
				Array.Copy(data, done, rest, 0, rest.Length);
				int n = (int)Libc.write(fd, rest, (IntPtr)rest.Length);
				if (n < 0)
					throw new IOException("Write failed: error " + Marshal.GetLastWin32Error());
				done += n;
			}
		}

		static void Quit()
		{
			Libc.unlink(link);
			Environment.Exit(0);
		}
	}

	static class Libc
	{
		public const int O_RDWR = 2, O_CREAT = 0x40, O_NOCTTY = 0x100, LOCK_EX = 2, LOCK_NB = 4;
		[DllImport("libc", SetLastError = true)] public static extern int open(string path, int flags, int mode);
		[DllImport("libc", SetLastError = true)] public static extern IntPtr read(int fd, [Out] byte[] buffer, IntPtr count);
		[DllImport("libc", SetLastError = true)] public static extern IntPtr write(int fd, byte[] buffer, IntPtr count);
		[DllImport("libc", SetLastError = true)] public static extern int flock(int fd, int operation);
		[DllImport("libc", SetLastError = true)] public static extern int posix_openpt(int flags);
		[DllImport("libc", SetLastError = true)] public static extern int grantpt(int fd);
		[DllImport("libc", SetLastError = true)] public static extern int unlockpt(int fd);
		[DllImport("libc")] public static extern IntPtr ptsname(int fd);
		[DllImport("libc", SetLastError = true)] public static extern int tcgetattr(int fd, [Out] byte[] termios);
		[DllImport("libc")] public static extern void cfmakeraw([In, Out] byte[] termios);
		[DllImport("libc", SetLastError = true)] public static extern int tcsetattr(int fd, int when, byte[] termios);
		[DllImport("libc", SetLastError = true)] public static extern int symlink(string target, string link);
		[DllImport("libc", SetLastError = true)] public static extern int unlink(string path);
		[DllImport("libc", SetLastError = true)] public static extern IntPtr readlink(string path, [Out] byte[] buffer, IntPtr size);
	}
}
