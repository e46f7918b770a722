/*
 * Stand-in for the Windows keyboard-state functions (user32) and SetThreadExecutionState (kernel32)
 * that SpiderView P/Invokes; part of libwin32.so (see profile.c and win32.targets).
 * The state of the modifier keys (Shift, Ctrl, Alt) is read from the X server the program draws on
 * (libX11, loaded when first needed); other keys have only the state SetKeyboardState gave them.
 * SetThreadExecutionState keeps and returns the state; there is no idle sleep to hold off here.
 */
#include <dlfcn.h>
#include <string.h>

#define ES_CONTINUOUS 0x80000000u

static unsigned char key_state[256];
static unsigned int execution_state = ES_CONTINUOUS;

/* Virtual-key code of a modifier and the X keysyms of its left and right keys. */
static const struct { unsigned char vk; unsigned long left, right; } modifiers[] = {
    { 0x10, 0xffe1, 0xffe2 }, /* VK_SHIFT: Shift_L, Shift_R */
    { 0x11, 0xffe3, 0xffe4 }, /* VK_CONTROL: Control_L, Control_R */
    { 0x12, 0xffe9, 0xffea }, /* VK_MENU: Alt_L, Alt_R */
};

/* 1 when the key is held down on the X server, 0 when up, -1 when X can't tell (no such key). */
static int x_key_down(unsigned char vk)
{
    static void *display;
    static int (*query_keymap)(void *, char[32]);
    static unsigned char (*keysym_to_keycode)(void *, unsigned long);
    char keys[32];
    unsigned char code;
    size_t i;

    for (i = 0; i < sizeof modifiers / sizeof modifiers[0] && modifiers[i].vk != vk; i++)
        ;
    if (i == sizeof modifiers / sizeof modifiers[0])
        return -1;
    if (display == NULL)
    {
        void *x11 = dlopen("libX11.so.6", RTLD_LAZY);
        void *(*open_display)(const char *) = x11 ? (void *(*)(const char *))dlsym(x11, "XOpenDisplay") : NULL;
        query_keymap = x11 ? (int (*)(void *, char[32]))dlsym(x11, "XQueryKeymap") : NULL;
        keysym_to_keycode = x11 ? (unsigned char (*)(void *, unsigned long))dlsym(x11, "XKeysymToKeycode") : NULL;
        if (open_display == NULL || query_keymap == NULL || keysym_to_keycode == NULL
            || (display = open_display(NULL)) == NULL)
            return -1;
    }
    query_keymap(display, keys);
    code = keysym_to_keycode(display, modifiers[i].left);
    if (code && (keys[code / 8] & (1 << (code % 8))))
        return 1;
    code = keysym_to_keycode(display, modifiers[i].right);
    return code && (keys[code / 8] & (1 << (code % 8)));
}

static int key_down(unsigned char vk)
{
    int down = x_key_down(vk);
    return down < 0 ? (key_state[vk] & 0x80) != 0 : down;
}

/*
 * The result is a SHORT, negative while the key is down. Its low bit is also set then (Windows sets
 * it for a key pressed since the last call), as callers that take the result as a Boolean read
 * only its low byte under Mono.
 */
int GetAsyncKeyState(unsigned char vk)
{
    return key_down(vk) ? -32767 : 0;
}

/* Negative while the key is down, and the low bit the key's toggle. */
int GetKeyState(unsigned char vk)
{
    return (key_down(vk) ? -128 : 0) | (key_state[vk] & 1);
}

long GetKeyboardState(unsigned char *state)
{
    int vk;
    for (vk = 0; vk < 256; vk++)
        state[vk] = (unsigned char)((key_state[vk] & 0x7f) | (key_down((unsigned char)vk) ? 0x80 : 0));
    return 1;
}

long SetKeyboardState(const unsigned char *state)
{
    memcpy(key_state, state, sizeof key_state);
    return 1;
}

unsigned int SetThreadExecutionState(unsigned int flags)
{
    unsigned int previous = execution_state;
    if (flags & ES_CONTINUOUS)
        execution_state = flags;
    return previous;
}
