/*
 * Stand-in for the four user32 calls that yourRadio and the Logger32 stand-in make, for Mono on
 * X11, where Windows' user32.dll does not exist. Built as libuser32.so beside the exe.
 *
 * Mono's Control.Handle is an X window id, and Mono hands an X ClientMessage of type
 * _SWF_PostMessageAtom, data.l = {handle, msg, wParam, lParam}, to that control's WndProc.
 * Registered message numbers are X atoms, which are the same for one name in every client of a
 * display, moved into RegisterWindowMessage's range.
 */
#define _GNU_SOURCE
#include <string.h>
#include <sys/mman.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

#define WM_SETTEXT 12

static Display *display;
static XErrorHandler mono_handler;

/* A window may be gone by the time it is named or sent to: that is no reason to stop. */
static int on_error(Display *d, XErrorEvent *e)
{
    return d == display || !mono_handler ? 0 : mono_handler(d, e);
}

static Display *open_display(void)
{
    if (!display) {
        display = XOpenDisplay(NULL);
        mono_handler = XSetErrorHandler(on_error);
    }
    return display;
}

unsigned int RegisterWindowMessageA(const char *name)
{
    Display *d = open_display();
    if (!d || !name)
        return 0;
    return 0xC000 + (unsigned int)XInternAtom(d, name, False);
}

/* A form's handle is the first child of the X window named with the form's Text. */
static Window find_titled(Display *d, Window w, const char *title)
{
    Window root, parent, *children = NULL, found = 0;
    unsigned int n = 0, i;
    char *name = NULL;

    if (XFetchName(d, w, &name) && name) {
        int same = strcmp(name, title) == 0;
        XFree(name);
        if (same && XQueryTree(d, w, &root, &parent, &children, &n) && n > 0)
            found = children[0];
        if (children)
            XFree(children);
        if (found)
            return found;
        children = NULL;
    }
    if (!XQueryTree(d, w, &root, &parent, &children, &n))
        return 0;
    for (i = 0; i < n && !found; i++)
        found = find_titled(d, children[i], title);
    if (children)
        XFree(children);
    return found;
}

Window FindWindowA(const char *class_name, const char *title)
{
    Display *d = open_display();
    (void)class_name;
    if (!d || !title)
        return 0;
    return find_titled(d, DefaultRootWindow(d), title);
}

static int post(Window hwnd, unsigned int msg, long wparam, long lparam)
{
    Display *d = open_display();
    XEvent ev;

    if (!d || !hwnd)
        return 0;
    memset(&ev, 0, sizeof ev);
    ev.xclient.type = ClientMessage;
    ev.xclient.display = d;
    ev.xclient.window = hwnd;
    ev.xclient.message_type = XInternAtom(d, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = (long)hwnd;
    ev.xclient.data.l[1] = msg;
    ev.xclient.data.l[2] = wparam;
    ev.xclient.data.l[3] = lparam;
    if (!XSendEvent(d, hwnd, False, NoEventMask, &ev))
        return 0;
    XFlush(d);
    return 1;
}

int PostMessageA(Window hwnd, unsigned int msg, int wparam, long lparam)
{
    return post(hwnd, msg, wparam, lparam);
}

/*
 * Messages to another window cannot be waited for here, so this posts too. WM_SETTEXT's string
 * lives only for this call: a copy goes in LParam for the receiver (in this process) to read.
 * A ClientMessage carries 32 bits a value, so the copy is placed below 2 GiB; it is not freed,
 * as nothing tells when the receiver has read it.
 */
long SendMessageA(Window hwnd, unsigned int msg, int wparam, long lparam)
{
    if (msg == WM_SETTEXT) {
        const char *text = lparam ? (const char *)lparam : "";
        char *copy = mmap(NULL, strlen(text) + 1, PROT_READ | PROT_WRITE,
                          MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
        if (copy == MAP_FAILED)
            return -1;
        lparam = (long)strcpy(copy, text);
    } else {
        lparam = (int)lparam;
    }
    return post(hwnd, msg, wparam, lparam) ? 0 : -1;
}
