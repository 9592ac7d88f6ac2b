/*
 * Stand-in for Windows' user32.dll, built into libuser32.so over Xlib, so that EasyMon's window
 * moves and hot keys run on an X server (Mono finds it through LD_LIBRARY_PATH). It holds only
 * the functions that the program calls, each after its Win32 contract. A window that is
 * minimized or maximized keeps its state and its normal rectangle in a property of its own, and
 * the monitors are Xinerama's heads, as Mono's Screen.AllScreens lists them. The low-level
 * keyboard hook polls the keyboard's state every 10 ms and reports each change as a key event;
 * it can't keep a key from other programs.
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/XKBlib.h>
#include <X11/keysym.h>
#include <X11/extensions/Xinerama.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct { int32_t x, y; } POINT;
typedef struct { int32_t length, flags, showCmd; POINT ptMinPosition, ptMaxPosition; RECT rcNormalPosition; } WINDOWPLACEMENT;
typedef struct { int32_t vkCode, scanCode, flags, time; intptr_t dwExtraInfo; } KBDLLHOOKSTRUCT;
typedef intptr_t (*HOOKPROC)(int32_t nCode, intptr_t wParam, KBDLLHOOKSTRUCT *lParam);

enum { SW_HIDE = 0, SW_SHOWNORMAL = 1, SW_SHOWMINIMIZED = 2, SW_SHOWMAXIMIZED = 3 };
enum { SWP_NOSIZE = 0x1, SWP_NOZORDER = 0x4 };
enum { WH_KEYBOARD_LL = 13, WM_KEYDOWN = 0x100, WM_KEYUP = 0x101 };

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static Display *dpy;
static Atom placementAtom, minimizedAtom;
static XErrorHandler chained;

/* Errors on this library's connection (a window that is gone) make the call fail, not the process. */
static int onError(Display *d, XErrorEvent *e)
{
    return d == dpy || !chained ? 0 : chained(d, e);
}

static Display *display(void)
{
    if (!dpy && (dpy = XOpenDisplay(NULL))) {
        chained = XSetErrorHandler(onError);
        placementAtom = XInternAtom(dpy, "_USER32_PLACEMENT", False);
        minimizedAtom = XInternAtom(dpy, "_USER32_MINIMIZED", False);
    }
    return dpy;
}

static Window topLevel(Display *d, Window w)
{
    Window root, parent, *kids;
    unsigned n;
    while (w && XQueryTree(d, w, &root, &parent, &kids, &n)) {
        if (kids) XFree(kids);
        if (w == root) return 0;
        if (parent == root) return w;
        w = parent;
    }
    return 0;
}

static int windowRect(Display *d, Window w, RECT *r)
{
    Window root;
    int x, y;
    unsigned wd, ht, bw, depth;
    if (!w || !XGetGeometry(d, w, &root, &x, &y, &wd, &ht, &bw, &depth)) return 0;
    r->left = x; r->top = y; r->right = x + wd + 2 * bw; r->bottom = y + ht + 2 * bw;
    return 1;
}

/* Places the window's outer rectangle, border included, as Windows does. */
static void placeWindow(Display *d, Window w, int x, int y, int width, int height)
{
    Window root;
    int wx, wy, bw = 0;
    unsigned wd, ht, border, depth;
    if (XGetGeometry(d, w, &root, &wx, &wy, &wd, &ht, &border, &depth)) bw = 2 * (int)border;
    XMoveResizeWindow(d, w, x, y, width - bw > 0 ? width - bw : 1, height - bw > 0 ? height - bw : 1);
}

/* The stored state: showCmd and the normal rectangle, or 0 for a normal window. */
static int storedState(Display *d, Window w, RECT *normal)
{
    Atom type;
    int format, state = 0;
    unsigned long n, after;
    unsigned char *data = NULL;
    if (XGetWindowProperty(d, w, placementAtom, 0, 5, False, XA_CARDINAL, &type, &format, &n, &after, &data) == Success && data && n == 5) {
        long *v = (long *)data;
        state = (int)v[0];
        normal->left = v[1]; normal->top = v[2]; normal->right = v[3]; normal->bottom = v[4];
    }
    if (data) XFree(data);
    return state;
}

static void storeState(Display *d, Window w, int state, const RECT *normal)
{
    long v[5] = { state, normal->left, normal->top, normal->right, normal->bottom };
    if (state == SW_SHOWNORMAL) XDeleteProperty(d, w, placementAtom);
    else XChangeProperty(d, w, placementAtom, XA_CARDINAL, 32, PropModeReplace, (unsigned char *)v, 5);
}

static Window minimizedWindow(Display *d)
{
    Atom type;
    int format;
    unsigned long n, after;
    unsigned char *data = NULL;
    Window w = 0;
    RECT normal;
    if (XGetWindowProperty(d, DefaultRootWindow(d), minimizedAtom, 0, 1, False, XA_WINDOW, &type, &format, &n, &after, &data) == Success && data && n == 1)
        w = (Window)((long *)data)[0];
    if (data) XFree(data);
    return w && storedState(d, w, &normal) == SW_SHOWMINIMIZED ? w : 0;
}

/* The monitor that holds the point, else the first one (Mono's primary). */
static RECT monitorAt(Display *d, int x, int y)
{
    RECT m = { 0, 0, DisplayWidth(d, DefaultScreen(d)), DisplayHeight(d, DefaultScreen(d)) };
    int n = 0, i;
    XineramaScreenInfo *s = XineramaIsActive(d) ? XineramaQueryScreens(d, &n) : NULL;
    for (i = n - 1; i >= 0; i--) {
        if (i == 0 || (x >= s[i].x_org && x < s[i].x_org + s[i].width && y >= s[i].y_org && y < s[i].y_org + s[i].height)) {
            RECT r = { s[i].x_org, s[i].y_org, s[i].x_org + s[i].width, s[i].y_org + s[i].height };
            m = r;
            break;
        }
    }
    if (s) XFree(s);
    return m;
}

/* Shows the window in the given state; a minimized one is unmapped and remembered as the one
   that was in front, a restored one takes the input focus. */
static void showAs(Display *d, Window w, int state, RECT normal)
{
    Window root = DefaultRootWindow(d);
    storeState(d, w, state, &normal);
    if (state == SW_SHOWMINIMIZED) {
        XUnmapWindow(d, w);
        XChangeProperty(d, root, minimizedAtom, XA_WINDOW, 32, PropModeReplace, (unsigned char *)&w, 1);
    } else {
        if (state == SW_SHOWMAXIMIZED) {
            RECT m = monitorAt(d, (normal.left + normal.right) / 2, (normal.top + normal.bottom) / 2);
            placeWindow(d, w, m.left, m.top, m.right - m.left, m.bottom - m.top);
        } else {
            placeWindow(d, w, normal.left, normal.top, normal.right - normal.left, normal.bottom - normal.top);
        }
        Window minimized = minimizedWindow(d);
        if (!minimized || minimized == w) XDeleteProperty(d, root, minimizedAtom);
        XMapRaised(d, w);
        XSync(d, False);
        XSetInputFocus(d, w, RevertToParent, CurrentTime);
    }
    XSync(d, False);
}

intptr_t GetForegroundWindow(void)
{
    Display *d;
    Window focus = 0, w = 0, root, child;
    int revert, rx, ry, x, y;
    unsigned mask;
    pthread_mutex_lock(&lock);
    if ((d = display())) {
        root = DefaultRootWindow(d);
        XGetInputFocus(d, &focus, &revert);
        if (focus != None && focus != PointerRoot) w = topLevel(d, focus);
        if (!w) w = minimizedWindow(d);
        if (!w && XQueryPointer(d, root, &root, &child, &rx, &ry, &x, &y, &mask)) w = child;
    }
    pthread_mutex_unlock(&lock);
    return (intptr_t)w;
}

static char *windowTitle(Display *d, Window w)
{
    Atom type;
    int format;
    unsigned long n, after;
    unsigned char *data = NULL;
    char *name = NULL;
    Atom utf8 = XInternAtom(d, "UTF8_STRING", False);
    if (XGetWindowProperty(d, w, XInternAtom(d, "_NET_WM_NAME", False), 0, 1024, False, utf8, &type, &format, &n, &after, &data) == Success && data && n) {
        name = strdup((char *)data);
    } else if (XFetchName(d, w, &name) && name) {
        char *copy = strdup(name);
        XFree(name);
        name = copy;
    }
    if (data) XFree(data);
    return name ? name : strdup("");
}

int32_t GetWindowTextLength(intptr_t hWnd)
{
    int32_t n = 0;
    pthread_mutex_lock(&lock);
    if (display() && hWnd) {
        char *t = windowTitle(dpy, (Window)hWnd);
        n = (int32_t)strlen(t);
        free(t);
    }
    pthread_mutex_unlock(&lock);
    return n;
}

/* nMaxCount counts the terminating null, as on Windows. */
int32_t GetWindowText(intptr_t hWnd, char *lpString, int32_t nMaxCount)
{
    int32_t n = 0;
    if (!lpString || nMaxCount <= 0) return 0;
    pthread_mutex_lock(&lock);
    if (display() && hWnd) {
        char *t = windowTitle(dpy, (Window)hWnd);
        n = (int32_t)strlen(t);
        if (n > nMaxCount - 1) n = nMaxCount - 1;
        memcpy(lpString, t, n);
        free(t);
    }
    lpString[n] = 0;
    pthread_mutex_unlock(&lock);
    return n;
}

int32_t GetWindowRect(intptr_t hWnd, RECT *lpRect)
{
    int ok;
    pthread_mutex_lock(&lock);
    ok = display() && windowRect(dpy, (Window)hWnd, lpRect);
    pthread_mutex_unlock(&lock);
    return ok;
}

int32_t GetWindowPlacement(intptr_t hWnd, WINDOWPLACEMENT *wp)
{
    RECT current, normal;
    int ok, state;
    pthread_mutex_lock(&lock);
    ok = display() && windowRect(dpy, (Window)hWnd, &current);
    if (ok) {
        state = storedState(dpy, (Window)hWnd, &normal);
        wp->flags = 0;
        wp->showCmd = state ? state : SW_SHOWNORMAL;
        wp->rcNormalPosition = state ? normal : current;
        wp->ptMinPosition.x = wp->ptMinPosition.y = -1;
        wp->ptMaxPosition.x = wp->ptMaxPosition.y = -1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int32_t SetWindowPlacement(intptr_t hWnd, const WINDOWPLACEMENT *wp)
{
    RECT r;
    int ok;
    pthread_mutex_lock(&lock);
    ok = display() && windowRect(dpy, (Window)hWnd, &r);
    if (ok) showAs(dpy, (Window)hWnd, wp->showCmd == SW_SHOWMINIMIZED || wp->showCmd == SW_SHOWMAXIMIZED ? wp->showCmd : SW_SHOWNORMAL, wp->rcNormalPosition);
    pthread_mutex_unlock(&lock);
    return ok;
}

int32_t MoveWindow(intptr_t hWnd, int32_t x, int32_t y, int32_t nWidth, int32_t nHeight, int32_t bRepaint)
{
    RECT r;
    int ok;
    pthread_mutex_lock(&lock);
    ok = display() && windowRect(dpy, (Window)hWnd, &r);
    if (ok) {
        placeWindow(dpy, (Window)hWnd, x, y, nWidth, nHeight);
        XSync(dpy, False);
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int32_t SetWindowPos(intptr_t hWnd, intptr_t hWndInsertAfter, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t uFlags)
{
    RECT r;
    int ok;
    pthread_mutex_lock(&lock);
    ok = display() && windowRect(dpy, (Window)hWnd, &r);
    if (ok) {
        if (uFlags & SWP_NOSIZE) XMoveWindow(dpy, (Window)hWnd, x, y);
        else placeWindow(dpy, (Window)hWnd, x, y, cx, cy);
        if (!(uFlags & SWP_NOZORDER) && hWndInsertAfter == 0) XRaiseWindow(dpy, (Window)hWnd);
        XSync(dpy, False);
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* Hide unmaps, ShowNormal restores a minimized or maximized window, the others map it. Returns
   whether the window was visible before. */
int32_t ShowWindow(intptr_t hWnd, int32_t nCmdShow)
{
    XWindowAttributes a;
    RECT normal;
    int was = 0;
    pthread_mutex_lock(&lock);
    if (display() && hWnd && XGetWindowAttributes(dpy, (Window)hWnd, &a)) {
        was = a.map_state == IsViewable;
        if (nCmdShow == SW_HIDE) XUnmapWindow(dpy, (Window)hWnd);
        else if (nCmdShow == SW_SHOWNORMAL && storedState(dpy, (Window)hWnd, &normal)) showAs(dpy, (Window)hWnd, SW_SHOWNORMAL, normal);
        else XMapWindow(dpy, (Window)hWnd);
        XSync(dpy, False);
    }
    pthread_mutex_unlock(&lock);
    return was;
}

/* The low-level keyboard hook: one watching thread for each hook. */
typedef struct { HOOKPROC proc; pthread_t thread; volatile int run; } Hook;

static int32_t virtualKey(KeySym k)
{
    if (k >= XK_a && k <= XK_z) return (int32_t)(k - XK_a + 'A');
    if ((k >= XK_A && k <= XK_Z) || (k >= XK_0 && k <= XK_9)) return (int32_t)k;
    switch (k) {
    case XK_Left: return 37;
    case XK_Up: return 38;
    case XK_Right: return 39;
    case XK_Down: return 40;
    case XK_Super_L: return 91;
    case XK_Super_R: return 92;
    case XK_Shift_L: return 160;
    case XK_Shift_R: return 161;
    case XK_Control_L: return 162;
    case XK_Control_R: return 163;
    case XK_Alt_L: return 164;
    case XK_Alt_R: return 165;
    }
    return 0;
}

/* Each call runs on a thread of its own that ends with it. Mono adopts a native thread that calls
   into managed code and waits for it when the program ends, which a thread that watches the keys
   for ever would never let happen. */
typedef struct { HOOKPROC proc; int32_t message; KBDLLHOOKSTRUCT key; } Call;

static void *callHook(void *arg)
{
    Call *c = arg;
    c->proc(0, c->message, &c->key);
    return NULL;
}

static void *watchKeys(void *arg)
{
    Hook *h = arg;
    Display *d = XOpenDisplay(NULL);
    char before[32], now[32];
    int pass, kc;
    if (!d) return NULL;
    XQueryKeymap(d, before);
    while (h->run) {
        usleep(10000);
        XQueryKeymap(d, now);
        /* Within one look, modifiers go down first and come up last. */
        for (pass = 0; pass < 4; pass++) {
            for (kc = 8; kc < 256; kc++) {
                int was = (before[kc / 8] >> (kc % 8)) & 1, is = (now[kc / 8] >> (kc % 8)) & 1;
                int32_t vk = was == is ? 0 : virtualKey(XkbKeycodeToKeysym(d, (KeyCode)kc, 0, 0));
                int modifier = vk >= 160 || vk == 91 || vk == 92;
                if (!vk || pass != (is ? (modifier ? 0 : 1) : (modifier ? 3 : 2))) continue;
                {
                    struct timespec t;
                    pthread_t caller;
                    Call c = { h->proc, is ? WM_KEYDOWN : WM_KEYUP, { vk, kc - 8, is ? 0 : 0x80, 0, 0 } };
                    clock_gettime(CLOCK_MONOTONIC, &t);
                    c.key.time = (int32_t)(t.tv_sec * 1000 + t.tv_nsec / 1000000);
                    if (!pthread_create(&caller, NULL, callHook, &c)) pthread_join(caller, NULL);
                }
            }
        }
        memcpy(before, now, sizeof before);
    }
    XCloseDisplay(d);
    return NULL;
}

intptr_t SetWindowsHookEx(int32_t idHook, HOOKPROC lpfn, intptr_t hMod, int32_t dwThreadId)
{
    Hook *h;
    if (idHook != WH_KEYBOARD_LL || !lpfn || !(h = calloc(1, sizeof *h))) return 0;
    h->proc = lpfn;
    h->run = 1;
    if (pthread_create(&h->thread, NULL, watchKeys, h)) {
        free(h);
        return 0;
    }
    return (intptr_t)h;
}

intptr_t CallNextHookEx(intptr_t hhk, int32_t nCode, intptr_t wParam, KBDLLHOOKSTRUCT *lParam)
{
    return 0;
}

int32_t UnhookWindowsHookEx(intptr_t hhk)
{
    Hook *h = (Hook *)hhk;
    if (!h) return 0;
    h->run = 0;
    pthread_join(h->thread, NULL);
    free(h);
    return 1;
}
