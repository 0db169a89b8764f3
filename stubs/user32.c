/* Stand-in for the user32.dll calls that the programs make, on this X display. Mono's X11 driver
   turns an X ClientMessage of type _SWF_PostMessageAtom (format 32, data.l = hwnd, msg, wParam,
   lParam) into a message posted to that window's WndProc; a form's Handle is its X window id.
   SendMessageA posts the same way (no reply comes back). IsWindow answers whether the handle is a
   live window of the display. */
#include <X11/Xlib.h>

static Display *dpy;
static int failed;

static int on_error(Display *d, XErrorEvent *e)
{
    (void)d; (void)e;
    failed = 1;
    return 0;
}

static Display *display(void)
{
    if (!dpy && (dpy = XOpenDisplay(NULL)) != NULL) XSetErrorHandler(on_error);
    return dpy;
}

int IsWindow(int hwnd)
{
    XWindowAttributes a;
    if (!hwnd || !display()) return 0;
    failed = 0;
    int ok = XGetWindowAttributes(dpy, (Window)(unsigned)hwnd, &a);
    XSync(dpy, False);
    return ok && !failed;
}

int PostMessageA(int hwnd, int msg, int wParam, int lParam)
{
    if (!IsWindow(hwnd)) return 0;
    XEvent ev = { 0 };
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)(unsigned)hwnd;
    ev.xclient.message_type = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = (unsigned)hwnd;
    ev.xclient.data.l[1] = msg;
    ev.xclient.data.l[2] = wParam;
    ev.xclient.data.l[3] = lParam;
    XSendEvent(dpy, (Window)(unsigned)hwnd, False, NoEventMask, &ev);
    XFlush(dpy);
    return 1;
}

int SendMessageA(int hwnd, int msg, int wParam, int lParam)
{
    PostMessageA(hwnd, msg, wParam, lParam);
    return 0;
}

int SetForegroundWindow(int hwnd)
{
    if (!IsWindow(hwnd)) return 0;
    XRaiseWindow(dpy, (Window)(unsigned)hwnd);
    XFlush(dpy);
    return 1;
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
