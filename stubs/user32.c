/* Stand-in for the user32.dll calls that the programs make, on this X display. Mono's X11 driver
   turns an X ClientMessage of type _SWF_PostMessageAtom (format 32, data.l = hwnd, msg, wParam,
   lParam) into a message posted to that window's WndProc; a form's Handle is its X window id.
   SendMessageA posts the same way (no reply comes back). IsWindow answers whether the handle is a
   live window of the display. */
#include <X11/Xlib.h>

static int failed;

static int on_error(Display *d, XErrorEvent *e)
{
    (void)d; (void)e;
    failed = 1;
    return 0;
}

/* Each call has a connection of its own, and its own error handler only for that time, so that
   Mono's X11 driver keeps its display and its handler to itself. */
static Display *open_display(XErrorHandler *previous)
{
    Display *d = XOpenDisplay(NULL);
    if (d) *previous = XSetErrorHandler(on_error);
    failed = 0;
    return d;
}

static void close_display(Display *d, XErrorHandler previous)
{
    XSync(d, False);
    XSetErrorHandler(previous);
    XCloseDisplay(d);
}

static int live(Display *d, int hwnd)
{
    XWindowAttributes a;
    int ok = hwnd && XGetWindowAttributes(d, (Window)(unsigned)hwnd, &a);
    XSync(d, False);
    return ok && !failed;
}

int IsWindow(int hwnd)
{
    XErrorHandler previous;
    Display *d = open_display(&previous);
    if (!d) return 0;
    int ok = live(d, hwnd);
    close_display(d, previous);
    return ok;
}

int PostMessageA(int hwnd, int msg, int wParam, int lParam)
{
    XErrorHandler previous;
    Display *d = open_display(&previous);
    if (!d) return 0;
    int ok = live(d, hwnd);
    if (ok) {
        XEvent ev = { 0 };
        ev.xclient.type = ClientMessage;
        ev.xclient.window = (Window)(unsigned)hwnd;
        ev.xclient.message_type = XInternAtom(d, "_SWF_PostMessageAtom", False);
        ev.xclient.format = 32;
        ev.xclient.data.l[0] = (unsigned)hwnd;
        ev.xclient.data.l[1] = msg;
        ev.xclient.data.l[2] = wParam;
        ev.xclient.data.l[3] = lParam;
        XSendEvent(d, (Window)(unsigned)hwnd, False, NoEventMask, &ev);
    }
    close_display(d, previous);
    return ok;
}

int SendMessageA(int hwnd, int msg, int wParam, int lParam)
{
    PostMessageA(hwnd, msg, wParam, lParam);
    return 0;
}

int SetForegroundWindow(int hwnd)
{
    XErrorHandler previous;
    Display *d = open_display(&previous);
    if (!d) return 0;
    int ok = live(d, hwnd);
    if (ok) XRaiseWindow(d, (Window)(unsigned)hwnd);
    close_display(d, previous);
    return ok;
}

/* ExitWindowsEx: nothing powers off here; the request is recorded in $EXITWINDOWS_LOG (or stderr). */
#include <stdio.h>
#include <stdlib.h>

int ExitWindowsEx(int flags, int reason)
{
    const char *log = getenv("EXITWINDOWS_LOG");
    FILE *f = log ? fopen(log, "a") : stderr;
    if (!f) return 0;
    fprintf(f, "ExitWindowsEx %d %d\n", flags, reason);
    if (f != stderr) fclose(f);
    return 1;
}
