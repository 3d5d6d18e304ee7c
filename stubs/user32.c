/* Stand-in for user32 (stubs/): the calls the program makes through DllImport("user32"),
   answered by the X server in $DISPLAY. Built as libuser32.so by stubs/run. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XRes.h>

static Display *display;

static Display *open_display(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    return display;
}

static int is_down(const char *keys, KeySym sym)
{
    KeyCode code = XKeysymToKeycode(display, sym);
    return code && (keys[code / 8] & (1 << (code % 8)));
}

/* Shift &H10, Pause &H13, End &H23: the high bit is set while the key is down. */
int GetAsyncKeyState(int vKey)
{
    char keys[32];
    if (!open_display())
        return 0;
    XQueryKeymap(display, keys);
    switch (vKey) {
    case 0x10: return is_down(keys, XK_Shift_L) || is_down(keys, XK_Shift_R) ? 0x8000 : 0;
    case 0x13: return is_down(keys, XK_Pause) ? 0x8000 : 0;
    case 0x23: return is_down(keys, XK_End) ? 0x8000 : 0;
    }
    return 0;
}

/* The window that has the X input focus. */
Window GetForegroundWindow(void)
{
    Window focus = None;
    int revert;
    if (open_display())
        XGetInputFocus(display, &focus, &revert);
    return focus;
}

/* The process id of the X client that owns the window; 0 when none is known. */
unsigned GetWindowThreadProcessId(Window window, unsigned *pid)
{
    XResClientIdSpec spec = { window, XRES_CLIENT_ID_PID_MASK };
    XResClientIdValue *values = NULL;
    long count = 0;
    *pid = 0;
    if (window > PointerRoot && open_display()
        && XResQueryClientIds(display, 1, &spec, &count, &values) == Success) {
        for (long i = 0; i < count; i++) {
            pid_t client = XResGetClientPid(&values[i]);
            if (client > 0)
                *pid = client;
        }
        XResClientIdsDestroy(count, values);
    }
    return *pid;
}
