/*
 * Stand-in for user32 ClientToScreen and GetClientRect on Mono/Linux (built as
 * libuser32stub.so, mapped in EGRing2.exe.config), for frmShowRing's screen capture.
 *
 * Under Mono's X11 driver a control's Handle is the X window of its client area, so
 * ClientToScreen asks the X server where that window lies on the screen
 * (XTranslateCoordinates on the root window) and GetClientRect returns 0, 0 and the
 * window's size (XGetGeometry). libX11 is loaded at run time (no build dependency).
 * When there is no display, or the handle is no X window, ClientToScreen leaves the
 * point as it is and GetClientRect returns an empty rectangle; both then return 0.
 * Not done: any other user32 function, window borders of top-level windows, and
 * handles that do not come from Mono's X11 driver.
 */
#include <dlfcn.h>
#include <stddef.h>

typedef struct { int x, y; } POINTAPI;
typedef struct { int left, top, right, bottom; } RECT;

typedef void Display;
typedef unsigned long Window;
typedef int (*XErrorHandler)(Display *, void *);

static struct {
    int loaded;
    Display *dpy;
    Display *(*XOpenDisplay)(const char *);
    Window (*XDefaultRootWindow)(Display *);
    int (*XTranslateCoordinates)(Display *, Window, Window, int, int, int *, int *, Window *);
    int (*XGetGeometry)(Display *, Window, Window *, int *, int *, unsigned *, unsigned *,
                        unsigned *, unsigned *);
    int (*XSync)(Display *, int);
    XErrorHandler (*XSetErrorHandler)(XErrorHandler);
} X;

static int x_failed;

static int on_error(Display *d, void *e)
{
    (void)d; (void)e;
    x_failed = 1;
    return 0;
}

/* Opens our own connection to the display once; 0 when there is none. */
static int x_open(void)
{
    if (!X.loaded) {
        X.loaded = 1;
        void *h = dlopen("libX11.so.6", RTLD_NOW | RTLD_GLOBAL);
        if (!h) return 0;
        *(void **)&X.XOpenDisplay = dlsym(h, "XOpenDisplay");
        *(void **)&X.XDefaultRootWindow = dlsym(h, "XDefaultRootWindow");
        *(void **)&X.XTranslateCoordinates = dlsym(h, "XTranslateCoordinates");
        *(void **)&X.XGetGeometry = dlsym(h, "XGetGeometry");
        *(void **)&X.XSync = dlsym(h, "XSync");
        *(void **)&X.XSetErrorHandler = dlsym(h, "XSetErrorHandler");
        if (X.XOpenDisplay && X.XDefaultRootWindow && X.XTranslateCoordinates &&
            X.XGetGeometry && X.XSync && X.XSetErrorHandler)
            X.dpy = X.XOpenDisplay(NULL);
    }
    return X.dpy != NULL;
}

/* Mono's own X error handler is put back after each call. */
int ClientToScreen(int hwnd, POINTAPI *pt)
{
    if (!pt || !x_open()) return 0;
    int rx, ry;
    Window child;
    x_failed = 0;
    XErrorHandler old = X.XSetErrorHandler(on_error);
    int ok = X.XTranslateCoordinates(X.dpy, (Window)(unsigned)hwnd, X.XDefaultRootWindow(X.dpy),
                                     pt->x, pt->y, &rx, &ry, &child);
    X.XSync(X.dpy, 0);
    X.XSetErrorHandler(old);
    if (!ok || x_failed) return 0;
    pt->x = rx;
    pt->y = ry;
    return 1;
}

int GetClientRect(int hwnd, RECT *rc)
{
    if (!rc) return 0;
    rc->left = rc->top = rc->right = rc->bottom = 0;
    if (!x_open()) return 0;
    Window root;
    int x, y;
    unsigned w, h, bw, depth;
    x_failed = 0;
    XErrorHandler old = X.XSetErrorHandler(on_error);
    int ok = X.XGetGeometry(X.dpy, (Window)(unsigned)hwnd, &root, &x, &y, &w, &h, &bw, &depth);
    X.XSync(X.dpy, 0);
    X.XSetErrorHandler(old);
    if (!ok || x_failed) return 0;
    rc->right = (int)w;
    rc->bottom = (int)h;
    return 1;
}
