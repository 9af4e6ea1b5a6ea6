/*
 * Stand-in for the Win32 functions that Torudake's FormMain imports from user32.dll and
 * dwmapi.dll, which do not exist off Windows. Built as libwin32stub.so and reached through the
 * dllmap entries in dllmap.config. Each function does its work on the X display the program
 * runs on ($DISPLAY): the virtual screen is the X screen, the top-level windows are the children
 * of the root window, a window handle is the X window id. An X error is ignored, never fatal.
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <stdint.h>
#include <string.h>

typedef intptr_t HWND;
typedef int BOOL;
typedef BOOL (*WNDENUMPROC)(HWND, intptr_t);
typedef struct { int left, top, right, bottom; } RECT;

static Display *display;
static int (*previous_handler)(Display *, XErrorEvent *);

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

/* Opens the display once and sets the error handler that stays in force until leave(). */
static Display *enter(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    if (display)
        previous_handler = XSetErrorHandler(ignore_error);
    return display;
}

static void leave(void)
{
    XSync(display, False);
    XSetErrorHandler(previous_handler);
}

/* The items of a property of the given type, or NULL; free with XFree. */
static unsigned char *get_property(Window w, const char *name, Atom type, unsigned long *count)
{
    Atom actual;
    int format;
    unsigned long after;
    unsigned char *data = NULL;
    if (XGetWindowProperty(display, w, XInternAtom(display, name, False), 0, 65536, False, type,
                           &actual, &format, count, &after, &data) != Success || actual == None ||
        (type != AnyPropertyType && actual != type)) {
        if (data)
            XFree(data);
        return NULL;
    }
    return data;
}

static BOOL has_wm_state(Window w)
{
    unsigned long count;
    unsigned char *state = get_property(w, "WM_STATE", AnyPropertyType, &count);
    if (state)
        XFree(state);
    return state != NULL;
}

/* The window itself if it is a managed client, else the first client below it (a reparenting
 * window manager puts the client inside a frame). */
static Window client_of(Window w)
{
    Window root, parent, *children, found = w;
    unsigned int n;
    if (has_wm_state(w) || !XQueryTree(display, w, &root, &parent, &children, &n))
        return w;
    for (unsigned int i = 0; i < n; i++) {
        Window c = client_of(children[i]);
        if (has_wm_state(c)) {
            found = c;
            break;
        }
    }
    if (children)
        XFree(children);
    return found;
}

static BOOL has_net_state(HWND hWnd, const char *first, const char *second)
{
    unsigned long count, i;
    BOOL a = False, b = second == NULL;
    Atom *atoms = (Atom *)get_property(client_of(hWnd), "_NET_WM_STATE", XA_ATOM, &count);
    if (!atoms)
        return False;
    for (i = 0; i < count; i++) {
        char *name = XGetAtomName(display, atoms[i]);
        if (name && !strcmp(name, first)) a = True;
        if (name && second && !strcmp(name, second)) b = True;
        if (name)
            XFree(name);
    }
    XFree(atoms);
    return a && b;
}

/* Copies UTF-8 text into a buffer of max characters, as CharSet.Auto marshals it under Mono. */
static int copy_text(const char *text, char *buffer, int max)
{
    int n = text ? (int)strlen(text) : 0;
    if (max <= 0)
        return 0;
    if (n > max - 1)
        n = max - 1;
    memcpy(buffer, text ? text : "", n);
    buffer[n] = 0;
    return n;
}

int GetSystemMetrics(int index)
{
    int value = 0;
    if (!enter())
        return 0;
    if (index == 78)            /* SM_CXVIRTUALSCREEN */
        value = DisplayWidth(display, DefaultScreen(display));
    else if (index == 79)       /* SM_CYVIRTUALSCREEN */
        value = DisplayHeight(display, DefaultScreen(display));
    leave();                    /* 76 and 77, the origin, are 0 */
    return value;
}

BOOL EnumWindows(WNDENUMPROC callback, intptr_t lParam)
{
    Window root, parent, *children = NULL;
    unsigned int n;
    if (!enter())
        return False;
    if (!XQueryTree(display, DefaultRootWindow(display), &root, &parent, &children, &n))
        n = 0;
    leave();
    /* XQueryTree lists the children bottom first. */
    for (unsigned int i = n; i > 0; i--)
        if (!callback((HWND)children[i - 1], lParam))
            break;
    if (children)
        XFree(children);
    return True;
}

BOOL IsWindowVisible(HWND hWnd)
{
    XWindowAttributes a;
    BOOL visible;
    if (!enter())
        return False;
    visible = XGetWindowAttributes(display, hWnd, &a) && a.map_state == IsViewable;
    leave();
    return visible;
}

BOOL IsIconic(HWND hWnd)
{
    unsigned long count;
    BOOL iconic;
    long *state;
    if (!enter())
        return False;
    state = (long *)get_property(client_of(hWnd), "WM_STATE", AnyPropertyType, &count);
    iconic = (state && count > 0 && state[0] == IconicState) ||
             has_net_state(hWnd, "_NET_WM_STATE_HIDDEN", NULL);
    if (state)
        XFree(state);
    leave();
    return iconic;
}

BOOL IsZoomed(HWND hWnd)
{
    BOOL zoomed;
    if (!enter())
        return False;
    zoomed = has_net_state(hWnd, "_NET_WM_STATE_MAXIMIZED_VERT", "_NET_WM_STATE_MAXIMIZED_HORZ");
    leave();
    return zoomed;
}

int GetWindowText(HWND hWnd, char *text, int max)
{
    unsigned long count;
    char *name;
    int n;
    if (!enter())
        return copy_text(NULL, text, max);
    Window w = client_of(hWnd);
    name = (char *)get_property(w, "_NET_WM_NAME", XInternAtom(display, "UTF8_STRING", False), &count);
    if (!name)
        XFetchName(display, w, &name);
    n = copy_text(name, text, max);
    if (name)
        XFree(name);
    leave();
    return n;
}

int GetClassName(HWND hWnd, char *text, int max)
{
    XClassHint hint = {NULL, NULL};
    int n;
    if (!enter())
        return copy_text(NULL, text, max);
    XGetClassHint(display, client_of(hWnd), &hint);
    n = copy_text(hint.res_class, text, max);
    if (hint.res_name)
        XFree(hint.res_name);
    if (hint.res_class)
        XFree(hint.res_class);
    leave();
    return n;
}

/* Only DWMWA_EXTENDED_FRAME_BOUNDS (9): the window's bounds in screen coordinates. */
int DwmGetWindowAttribute(HWND hWnd, unsigned int attribute, RECT *rect, int size)
{
    XWindowAttributes a;
    Window child;
    int x, y, ok;
    if (attribute != 9 || size < (int)sizeof(RECT) || !enter())
        return 0x80070057;      /* E_INVALIDARG */
    ok = XGetWindowAttributes(display, hWnd, &a) &&
         XTranslateCoordinates(display, hWnd, a.root, 0, 0, &x, &y, &child);
    leave();
    if (!ok)
        return 0x80070057;
    rect->left = x;
    rect->top = y;
    rect->right = x + a.width;
    rect->bottom = y + a.height;
    return 0;
}

/* The top-level window that holds the input focus, or 0. */
HWND GetForegroundWindow(void)
{
    Window focus, root, parent, *children;
    unsigned int n;
    int revert;
    if (!enter())
        return 0;
    XGetInputFocus(display, &focus, &revert);
    while (focus > PointerRoot && XQueryTree(display, focus, &root, &parent, &children, &n)) {
        if (children)
            XFree(children);
        if (parent == root)
            break;
        focus = parent;
    }
    leave();
    return focus > PointerRoot ? (HWND)focus : 0;
}

BOOL BringWindowToTop(HWND hWnd)
{
    if (!hWnd || !enter())
        return False;
    XRaiseWindow(display, hWnd);
    leave();
    return True;
}
