/*
 * Stand-in for Windows' user32.dll, for running FenveDex under Mono on an X display.
 *
 * Windows itself cannot be had here, so this small native library plays its part: the windows
 * are the X display's top-level windows (the children of the root window), the mouse and the
 * keyboard are the X server's (driven through XTest). Only the functions FenveDex calls are
 * here, with the parameter and return types of its Declare lines (VB Long is 64-bit, Boolean
 * results are 4-byte). Built into libuser32.so beside FenveDex.exe, where Mono's DllImport of
 * "user32" and "user32.dll" finds it:
 *     gcc -shared -fPIC -o libuser32.so user32.c -lX11 -lXtst -lpthread -ldl
 *
 * All Xlib work goes through one display connection guarded by one mutex. The mouse hook and
 * the hotkeys are served by one watcher thread; the mutex is never held while it calls back
 * into the program, since the program calls back in here and may open modal dialogs.
 */
#define _GNU_SOURCE
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <X11/XF86keysym.h>
#include <X11/extensions/XTest.h>
#include <dlfcn.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct { int32_t x, y; } POINT;
typedef struct { uint32_t length, flags, showCmd; POINT ptMin, ptMax; RECT rcNormal; } WINDOWPLACEMENT;
typedef struct { uint32_t cbSize; RECT rcTitleBar; uint32_t rgstate[6]; } TITLEBARINFO;
typedef struct { POINT pt; int32_t mouseData, flags, time, extraInfo; } MSLLHOOKSTRUCT;
typedef int32_t (*HOOKPROC)(int32_t code, int32_t wParam, MSLLHOOKSTRUCT *lParam);
typedef int32_t (*WNDENUMPROC)(intptr_t hwnd, intptr_t lParam);

#define TITLE_HEIGHT 24          /* the title strip of a top-level, as GetTitleBarInfo gives it */
#define GWL_EXSTYLE (-20)
#define WS_EX_TOOLWINDOW 0x80
#define LWA_ALPHA 0x2
#define WM_CLOSE 0x10
#define WM_NCLBUTTONDOWN 0xA1
#define HT_CAPTION 2
#define WM_HOTKEY 0x312
#define KEYEVENTF_KEYUP 0x2
#define WH_MOUSE_LL 14
#define SWP_NOSIZE 0x1
#define SWP_NOMOVE 0x2
#define SWP_NOZORDER 0x4
#define SWP_SHOWWINDOW 0x40
#define SWP_HIDEWINDOW 0x80
#define MOUSEEVENTF_MOVE 0x1
#define MOUSEEVENTF_LEFTDOWN 0x2
#define MOUSEEVENTF_LEFTUP 0x4
#define MOUSEEVENTF_RIGHTDOWN 0x8
#define MOUSEEVENTF_RIGHTUP 0x10
#define MOUSEEVENTF_MIDDLEDOWN 0x20
#define MOUSEEVENTF_MIDDLEUP 0x40
#define MOUSEEVENTF_WHEEL 0x800
#define MOUSEEVENTF_ABSOLUTE 0x8000

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
#define LOCK() pthread_mutex_lock(&lock)
#define UNLOCK() pthread_mutex_unlock(&lock)

static Display *dpy;
static Window root;
static int has_xtest, has_wm;
static Atom atom_post, atom_protocols, atom_delete, atom_opacity, atom_net_name, atom_utf8, atom_state, atom_hidden;
static XErrorHandler previous_handler;
static int x_error;

/* What the stand-in remembers of a window: show state (1 normal, 2 minimized, 3 maximized),
 * its normal rectangle while it is not normal, its extended style. */
typedef struct { Window w; int state, hidden, has_normal, nx, ny, nw, nh; int32_t exstyle; } WinState;
static WinState *states;
static int state_count;

typedef struct { intptr_t hwnd; int32_t id, vk, mods; KeyCode code; unsigned xmods; } HotKey;
static HotKey *hotkeys;
static int hotkey_count;

static HOOKPROC hook_proc;
static int injected_left_down;   /* a left press made by mouse_event starts no title drag */
static pthread_once_t watcher_once = PTHREAD_ONCE_INIT;

static int on_x_error(Display *d, XErrorEvent *e)
{
    /* A window may vanish between two calls: errors on this display are noted, not fatal. */
    if (d == dpy) { x_error = e->error_code; return 0; }
    return previous_handler ? previous_handler(d, e) : 0;
}

/* Opens the display on first use; called with the lock held. */
static int ensure(void)
{
    XErrorHandler old = XSetErrorHandler(on_x_error);
    if (old != on_x_error) previous_handler = old;
    if (dpy) return 1;
    dpy = XOpenDisplay(NULL);
    if (!dpy) return 0;
    root = DefaultRootWindow(dpy);
    int ev, er, maj, min;
    has_xtest = XTestQueryExtension(dpy, &ev, &er, &maj, &min);
    atom_post = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
    atom_protocols = XInternAtom(dpy, "WM_PROTOCOLS", False);
    atom_delete = XInternAtom(dpy, "WM_DELETE_WINDOW", False);
    atom_opacity = XInternAtom(dpy, "_NET_WM_WINDOW_OPACITY", False);
    atom_net_name = XInternAtom(dpy, "_NET_WM_NAME", False);
    atom_utf8 = XInternAtom(dpy, "UTF8_STRING", False);
    atom_state = XInternAtom(dpy, "_NET_WM_STATE", False);
    atom_hidden = XInternAtom(dpy, "_NET_WM_STATE_HIDDEN", False);
    Atom type; int format; unsigned long n, after; unsigned char *data = NULL;
    if (XGetWindowProperty(dpy, root, XInternAtom(dpy, "_NET_SUPPORTING_WM_CHECK", False), 0, 1, False,
                           XA_WINDOW, &type, &format, &n, &after, &data) == Success && data) {
        has_wm = n > 0;
        XFree(data);
    }
    return 1;
}

/* Every handle stands for the top-level window (child of the root) that holds it. */
static Window toplevel(intptr_t handle)
{
    Window w = (Window)handle, r, parent, *kids;
    unsigned n;
    for (int depth = 0; w && w != root && depth < 64; depth++) {
        if (!XQueryTree(dpy, w, &r, &parent, &kids, &n)) return 0;
        if (kids) XFree(kids);
        if (parent == root) return w;
        w = parent;
    }
    return 0;
}

static int attributes(Window w, XWindowAttributes *a)
{
    return w && XGetWindowAttributes(dpy, w, a);
}

static RECT rect_of(XWindowAttributes *a)
{
    RECT r = { a->x, a->y, a->x + a->width + 2 * a->border_width, a->y + a->height + 2 * a->border_width };
    return r;
}

static WinState *state_of(Window w, int create)
{
    for (int i = 0; i < state_count; i++)
        if (states[i].w == w) return &states[i];
    if (!create) return NULL;
    states = realloc(states, (state_count + 1) * sizeof *states);
    WinState *s = &states[state_count++];
    memset(s, 0, sizeof *s);
    s->w = w;
    s->state = 1;
    return s;
}

static void show(Window w, WinState *s)
{
    XMapWindow(dpy, w);
    if (s) s->hidden = 0;
}

/* Marks a minimized window _NET_WM_STATE_HIDDEN, as a window manager does, so that its program
 * (Mono's Windows Forms among them) sees it minimized; and watches for it to be shown again, or
 * withdrawn by its program (Mono hides a form by unmapping its client window too). */
static void minimize(Window w, WinState *s)
{
    XSelectInput(dpy, w, StructureNotifyMask | SubstructureNotifyMask);
    XChangeProperty(dpy, w, atom_state, XA_ATOM, 32, PropModeAppend, (unsigned char *)&atom_hidden, 1);
    XUnmapWindow(dpy, w);
    s->state = 2;
    s->hidden = 0;
}

static void unminimize(Window w, WinState *s)
{
    Atom type; int format; unsigned long n, after, kept = 0; unsigned char *data = NULL;
    s->state = 1;
    if (XGetWindowProperty(dpy, w, atom_state, 0, 64, False, XA_ATOM, &type, &format, &n, &after, &data) != Success || !data) return;
    Atom *atoms = (Atom *)data;
    for (unsigned long i = 0; i < n; i++)
        if (atoms[i] != atom_hidden) atoms[kept++] = atoms[i];
    XChangeProperty(dpy, w, atom_state, XA_ATOM, 32, PropModeReplace, data, (int)kept);
    XFree(data);
}

/* The show state, taking back a minimize that something else has undone by mapping the window. */
static int show_state(Window w, XWindowAttributes *a)
{
    WinState *s = state_of(w, 0);
    if (!s) return 1;
    if (s->state == 2 && a->map_state != IsUnmapped) unminimize(w, s);
    return s->state;
}

/* As on Windows, a minimized window is still a visible one. */
static int is_visible(Window w, XWindowAttributes *a)
{
    WinState *s = state_of(w, 0);
    int state = show_state(w, a);
    return a->map_state != IsUnmapped || (state == 2 && !s->hidden);
}

static void keep_normal(WinState *s, XWindowAttributes *a)
{
    if (s->state != 1) return;
    s->has_normal = 1;
    s->nx = a->x; s->ny = a->y; s->nw = a->width; s->nh = a->height;
}

static KeySym vk_keysym(int vk)
{
    if (vk >= 'A' && vk <= 'Z') return XK_a + (vk - 'A');
    if (vk >= '0' && vk <= '9') return XK_0 + (vk - '0');
    if (vk >= 0x70 && vk <= 0x87) return XK_F1 + (vk - 0x70);
    switch (vk) {
    case 0x08: return XK_BackSpace;
    case 0x09: return XK_Tab;
    case 0x0D: return XK_Return;
    case 0x10: case 0xA0: return XK_Shift_L;
    case 0xA1: return XK_Shift_R;
    case 0x11: case 0xA2: return XK_Control_L;
    case 0xA3: return XK_Control_R;
    case 0x12: case 0xA4: return XK_Alt_L;
    case 0xA5: return XK_Alt_R;
    case 0x1B: return XK_Escape;
    case 0x20: return XK_space;
    case 0x21: return XK_Prior;
    case 0x22: return XK_Next;
    case 0x23: return XK_End;
    case 0x24: return XK_Home;
    case 0x25: return XK_Left;
    case 0x26: return XK_Up;
    case 0x27: return XK_Right;
    case 0x28: return XK_Down;
    case 0x2D: return XK_Insert;
    case 0x2E: return XK_Delete;
    case 0x5B: return XK_Super_L;
    case 0x5C: return XK_Super_R;
    case 0xB0: return XF86XK_AudioNext;
    case 0xB1: return XF86XK_AudioPrev;
    case 0xB3: return XF86XK_AudioPlay;
    }
    return NoSymbol;
}

/* The keycode of a keysym; one the keymap lacks is given a spare keycode. */
static KeyCode keycode_for(KeySym sym)
{
    if (sym == NoSymbol) return 0;
    KeyCode code = XKeysymToKeycode(dpy, sym);
    if (code) return code;
    int min, max, per;
    XDisplayKeycodes(dpy, &min, &max);
    KeySym *map = XGetKeyboardMapping(dpy, min, max - min + 1, &per);
    if (!map) return 0;
    for (int k = max; k >= min && !code; k--) {
        int used = 0;
        for (int i = 0; i < per; i++) used |= map[(k - min) * per + i] != NoSymbol;
        if (!used) code = k;
    }
    XFree(map);
    if (code) {
        XChangeKeyboardMapping(dpy, code, 1, &sym, 1);
        XSync(dpy, False);
    }
    return code;
}

static unsigned x_modifiers(int mods)
{
    return (mods & 1 ? Mod1Mask : 0) | (mods & 2 ? ControlMask : 0) | (mods & 4 ? ShiftMask : 0) | (mods & 8 ? Mod4Mask : 0);
}

/* Caps Lock and Num Lock must not keep a hotkey from firing. */
static const unsigned lock_variants[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static void grab(HotKey *h, int on)
{
    for (int i = 0; i < 4; i++) {
        if (on) XGrabKey(dpy, h->code, h->xmods | lock_variants[i], root, False, GrabModeAsync, GrabModeAsync);
        else XUngrabKey(dpy, h->code, h->xmods | lock_variants[i], root);
    }
}

/* Posts a message the way Mono's Windows Forms reads posted messages off the X queue. */
static void post_message(intptr_t hwnd, long msg, long wParam, long lParam)
{
    XEvent e;
    memset(&e, 0, sizeof e);
    e.xclient.type = ClientMessage;
    e.xclient.window = (Window)hwnd;
    e.xclient.message_type = atom_post;
    e.xclient.format = 32;
    e.xclient.data.l[0] = hwnd;
    e.xclient.data.l[1] = msg;
    e.xclient.data.l[2] = wParam;
    e.xclient.data.l[3] = lParam;
    XSendEvent(dpy, (Window)hwnd, False, NoEventMask, &e);
    XFlush(dpy);
}

static void pump_events(void)
{
    while (XPending(dpy)) {
        XEvent e;
        XNextEvent(dpy, &e);
        WinState *s = e.type == MapNotify ? state_of(e.xmap.window, 0)
                    : e.type == UnmapNotify && e.xunmap.event != e.xunmap.window ? state_of(e.xunmap.event, 0) : NULL;
        /* Its program showed it again, or withdrew it: a window manager then drops the state. */
        if (s && s->state == 2) unminimize(s->w, s);
        if (e.type != KeyPress) continue;
        XUngrabKeyboard(dpy, CurrentTime);   /* RegisterHotKey takes no grab: keys a task sends reach the focus */
        unsigned mods = e.xkey.state & (ShiftMask | ControlMask | Mod1Mask | Mod4Mask);
        for (int i = 0; i < hotkey_count; i++)
            if (hotkeys[i].code == e.xkey.keycode && hotkeys[i].xmods == mods)
                post_message(hotkeys[i].hwnd, WM_HOTKEY, hotkeys[i].id, ((long)hotkeys[i].vk << 16) | hotkeys[i].mods);
    }
}

/* With no window manager, a left drag that starts in a top-level's title strip moves it. */
static Window drag_window;
static int drag_dx, drag_dy;
static unsigned drag_last_mask;

static void title_drag(Window child, int x, int y, unsigned mask)
{
    int down = mask & Button1Mask, was_down = drag_last_mask & Button1Mask;
    drag_last_mask = mask;
    XWindowAttributes a;
    if (down && !was_down) {
        if (injected_left_down) { injected_left_down = 0; return; }
        if (attributes(child, &a) && a.map_state == IsViewable && !a.override_redirect
            && y - a.y < TITLE_HEIGHT && y >= a.y) {
            drag_window = child;
            drag_dx = x - a.x;
            drag_dy = y - a.y;
            XRaiseWindow(dpy, child);
            XSetInputFocus(dpy, child, RevertToPointerRoot, CurrentTime);
            XFlush(dpy);
        }
    } else if (down && drag_window) {
        XMoveWindow(dpy, drag_window, x - drag_dx, y - drag_dy);
        XFlush(dpy);
    } else if (!down) {
        drag_window = 0;
        injected_left_down = 0;
    }
}

static int (*runtime_shutting_down)(void);

static int shutting_down(void)
{
    return runtime_shutting_down && runtime_shutting_down();
}

static void call_hook(HOOKPROC proc, int32_t message, int x, int y)
{
    MSLLHOOKSTRUCT info;
    memset(&info, 0, sizeof info);
    info.pt.x = x;
    info.pt.y = y;
    proc(0, message, &info);
}

/* Follows the X pointer every 10 ms for the low-level mouse hook, and serves the hotkeys. */
static void *watcher(void *unused)
{
    static const struct { unsigned mask; int32_t down, up; } buttons[] = {
        { Button1Mask, 0x201, 0x202 }, { Button3Mask, 0x204, 0x205 }, { Button2Mask, 0x207, 0x208 } };
    int attached = 0, last_x = 0, last_y = 0, known = 0;
    unsigned last_mask = 0;
    (void)unused;
    while (!shutting_down()) {
        Window r, child;
        int x, y, wx, wy, ok;
        unsigned mask;
        LOCK();
        pump_events();
        ok = XQueryPointer(dpy, root, &r, &child, &x, &y, &wx, &wy, &mask);
        if (ok && !has_wm) title_drag(child, x, y, mask);
        HOOKPROC proc = hook_proc;
        UNLOCK();
        if (ok && proc) {
            if (!attached) {
                /* A background Mono thread, so that the program still exits when its main
                 * window closes. */
                void *(*root_domain)(void) = (void *(*)(void))dlsym(RTLD_DEFAULT, "mono_get_root_domain");
                void *(*thread_attach)(void *) = (void *(*)(void *))dlsym(RTLD_DEFAULT, "mono_jit_thread_attach");
                if (root_domain && thread_attach) thread_attach(root_domain());
                attached = 1;
            }
            if (known && (x != last_x || y != last_y)) call_hook(proc, 0x200, x, y);
            for (int i = 0; known && i < 3; i++) {
                if ((mask & buttons[i].mask) && !(last_mask & buttons[i].mask)) call_hook(proc, buttons[i].down, x, y);
                if (!(mask & buttons[i].mask) && (last_mask & buttons[i].mask)) call_hook(proc, buttons[i].up, x, y);
            }
            known = 1;
        }
        if (ok) { last_x = x; last_y = y; last_mask = mask; }
        usleep(10000);
    }
    return NULL;
}

static void start_thread(void)
{
    runtime_shutting_down = (int (*)(void))dlsym(RTLD_DEFAULT, "mono_runtime_is_shutting_down");
    pthread_t t;
    if (pthread_create(&t, NULL, watcher, NULL) == 0) pthread_detach(t);
}

static void start_watcher(void)
{
    pthread_once(&watcher_once, start_thread);
}

/* ---- the user32 functions FenveDex declares ---- */

int64_t ShowWindow(intptr_t hwnd, int32_t cmd)
{
    LOCK();
    XWindowAttributes a;
    Window w = ensure() ? toplevel(hwnd) : 0;
    int64_t was_visible = 0;
    if (attributes(w, &a)) {
        was_visible = is_visible(w, &a);
        WinState *s = state_of(w, 1);
        switch (cmd) {
        case 0:
            XUnmapWindow(dpy, w);
            s->hidden = 1;
            break;
        case 2: case 6: case 7: case 11:
            keep_normal(s, &a);
            minimize(w, s);
            break;
        case 3:
            keep_normal(s, &a);
            show(w, s);
            XMoveResizeWindow(dpy, w, 0, 0, DisplayWidth(dpy, DefaultScreen(dpy)) - 2 * a.border_width,
                              DisplayHeight(dpy, DefaultScreen(dpy)) - 2 * a.border_width);
            s->state = 3;
            break;
        case 1: case 9:
            show(w, s);
            if (s->state != 1 && s->has_normal) XMoveResizeWindow(dpy, w, s->nx, s->ny, s->nw, s->nh);
            if (s->state == 2) unminimize(w, s);
            s->state = 1;
            break;
        default:
            show(w, s);
            if (s->state == 2) unminimize(w, s);
        }
        XFlush(dpy);
    }
    UNLOCK();
    return was_visible;
}

int32_t SetWindowPos(intptr_t hwnd, intptr_t after, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t flags)
{
    LOCK();
    XWindowAttributes a;
    Window w = ensure() ? toplevel(hwnd) : 0;
    int ok = 0;
    if (attributes(w, &a)) {
        /* Windows' sizes take in the border, X's do not. */
        cx -= 2 * a.border_width;
        cy -= 2 * a.border_width;
        x_error = 0;
        if (!(flags & SWP_NOSIZE) && !(flags & SWP_NOMOVE)) XMoveResizeWindow(dpy, w, x, y, cx > 0 ? cx : 1, cy > 0 ? cy : 1);
        else if (!(flags & SWP_NOMOVE)) XMoveWindow(dpy, w, x, y);
        else if (!(flags & SWP_NOSIZE)) XResizeWindow(dpy, w, cx > 0 ? cx : 1, cy > 0 ? cy : 1);
        if (!(flags & SWP_NOZORDER)) {
            if (after == 0 || after == -1) XRaiseWindow(dpy, w);
            else if (after == 1) XLowerWindow(dpy, w);
            else if (after != -2 && toplevel(after)) {
                XWindowChanges c = { .sibling = toplevel(after), .stack_mode = Below };
                XConfigureWindow(dpy, w, CWSibling | CWStackMode, &c);
            }
        }
        WinState *s = state_of(w, 0);
        if (flags & SWP_SHOWWINDOW) { show(w, s); if (s && s->state == 2) unminimize(w, s); }
        if (flags & SWP_HIDEWINDOW) { XUnmapWindow(dpy, w); if (s) s->hidden = 1; }
        XSync(dpy, False);
        ok = !x_error;
    }
    UNLOCK();
    return ok;
}

intptr_t GetForegroundWindow(void)
{
    LOCK();
    Window w = 0;
    if (ensure()) {
        Window focus, r, child;
        int revert, x, y, wx, wy;
        unsigned mask;
        XGetInputFocus(dpy, &focus, &revert);
        if (focus != None && focus != PointerRoot && focus != root) w = toplevel(focus);
        if (!w && XQueryPointer(dpy, root, &r, &child, &x, &y, &wx, &wy, &mask)) w = child;
    }
    UNLOCK();
    return (intptr_t)w;
}

int32_t SetForegroundWindow(intptr_t hwnd)
{
    LOCK();
    Window w = ensure() ? toplevel(hwnd) : 0;
    int ok = 0;
    if (w) {
        x_error = 0;
        XRaiseWindow(dpy, w);
        XSetInputFocus(dpy, w, RevertToPointerRoot, CurrentTime);
        XSync(dpy, False);
        ok = !x_error;
    }
    UNLOCK();
    return ok;
}

int32_t BringWindowToTop(intptr_t hwnd)
{
    LOCK();
    Window w = ensure() ? toplevel(hwnd) : 0;
    if (w) { XRaiseWindow(dpy, w); XFlush(dpy); }
    UNLOCK();
    return w != 0;
}

int32_t GetWindowRect(intptr_t hwnd, RECT *rect)
{
    LOCK();
    XWindowAttributes a;
    int ok = ensure() && attributes(toplevel(hwnd), &a);
    if (ok) *rect = rect_of(&a);
    UNLOCK();
    return ok;
}

int32_t GetWindowPlacement(intptr_t hwnd, WINDOWPLACEMENT *wp)
{
    LOCK();
    XWindowAttributes a;
    Window w = ensure() ? toplevel(hwnd) : 0;
    int ok = attributes(w, &a);
    if (ok) {
        WinState *s = state_of(w, 0);
        wp->flags = 0;
        wp->showCmd = show_state(w, &a);
        memset(&wp->ptMin, 0, sizeof wp->ptMin);
        memset(&wp->ptMax, 0, sizeof wp->ptMax);
        wp->rcNormal = rect_of(&a);
        if (s && s->state != 1 && s->has_normal) {
            RECT r = { s->nx, s->ny, s->nx + s->nw, s->ny + s->nh };
            wp->rcNormal = r;
        }
    }
    UNLOCK();
    return ok;
}

int32_t GetTitleBarInfo(intptr_t hwnd, TITLEBARINFO *info)
{
    LOCK();
    XWindowAttributes a;
    int ok = ensure() && attributes(toplevel(hwnd), &a);
    if (ok) {
        info->rcTitleBar = rect_of(&a);
        info->rcTitleBar.bottom = info->rcTitleBar.top + TITLE_HEIGHT;
        memset(info->rgstate, 0, sizeof info->rgstate);
    }
    UNLOCK();
    return ok;
}

int32_t IsWindowVisible(intptr_t hwnd)
{
    LOCK();
    XWindowAttributes a;
    Window w = ensure() ? toplevel(hwnd) : 0;
    int visible = attributes(w, &a) && is_visible(w, &a);
    UNLOCK();
    return visible;
}

int32_t GetParent(intptr_t hwnd)
{
    (void)hwnd;
    return 0;   /* every handle stands for a top-level window */
}

int32_t EnumWindows(WNDENUMPROC proc, intptr_t lParam)
{
    Window r, parent, *kids = NULL, *list = NULL;
    unsigned n = 0;
    LOCK();
    if (ensure() && XQueryTree(dpy, root, &r, &parent, &kids, &n) && n) {
        list = malloc(n * sizeof *list);
        memcpy(list, kids, n * sizeof *list);
    }
    if (kids) XFree(kids);
    UNLOCK();
    /* XQueryTree lists bottom to top; Windows enumerates topmost first. */
    for (int i = (int)n - 1; list && i >= 0; i--)
        if (!proc((intptr_t)list[i], lParam)) break;
    free(list);
    return 1;
}

int32_t GetWindowLongA(intptr_t hwnd, int32_t index)
{
    LOCK();
    XWindowAttributes a;
    Window w = ensure() ? toplevel(hwnd) : 0;
    int32_t value = 0;
    if (index == GWL_EXSTYLE && attributes(w, &a)) {
        WinState *s = state_of(w, 0);
        value = (s ? s->exstyle : 0) | (a.override_redirect ? WS_EX_TOOLWINDOW : 0);
    }
    UNLOCK();
    return value;
}

int64_t SetWindowLongA(intptr_t hwnd, int32_t index, int32_t value)
{
    LOCK();
    Window w = ensure() ? toplevel(hwnd) : 0;
    int64_t old = 0;
    if (w && index == GWL_EXSTYLE) {
        WinState *s = state_of(w, 1);
        old = s->exstyle;
        s->exstyle = value;
    }
    UNLOCK();
    return old;
}

int32_t SetLayeredWindowAttributes(intptr_t hwnd, int32_t key, uint8_t alpha, int32_t flags)
{
    (void)key;
    LOCK();
    Window w = ensure() ? toplevel(hwnd) : 0;
    if (w && (flags & LWA_ALPHA)) {
        unsigned long opacity = (unsigned long)alpha * 0x01010101UL;
        XChangeProperty(dpy, w, atom_opacity, XA_CARDINAL, 32, PropModeReplace, (unsigned char *)&opacity, 1);
        XFlush(dpy);
    }
    UNLOCK();
    return w != 0;
}

/* The title of the top-level: _NET_WM_NAME, else WM_NAME. Called with the lock held. */
static char *title_of(intptr_t hwnd)
{
    Window w = toplevel(hwnd);
    Atom type; int format; unsigned long n, after; unsigned char *data = NULL;
    char *title = NULL;
    if (!w) return NULL;
    if (XGetWindowProperty(dpy, w, atom_net_name, 0, 1024, False, atom_utf8, &type, &format, &n, &after, &data) == Success
        && data && type == atom_utf8) {
        title = strndup((char *)data, n);
    } else if (XFetchName(dpy, w, (char **)&data) && data) {
        title = strdup((char *)data);
    }
    if (data) XFree(data);
    return title;
}

int32_t GetWindowTextA(intptr_t hwnd, char *buffer, int32_t size)
{
    LOCK();
    char *title = ensure() ? title_of(hwnd) : NULL;
    UNLOCK();
    int32_t n = 0;
    if (size > 0) {
        if (title) { n = (int32_t)strlen(title); if (n > size - 1) n = size - 1; memcpy(buffer, title, n); }
        buffer[n] = 0;
    }
    free(title);
    return n;
}

int32_t GetWindowTextLengthA(intptr_t hwnd)
{
    LOCK();
    char *title = ensure() ? title_of(hwnd) : NULL;
    UNLOCK();
    int32_t n = title ? (int32_t)strlen(title) : 0;
    free(title);
    return n;
}

intptr_t SendMessageA(intptr_t hwnd, uint32_t msg, intptr_t wParam, intptr_t lParam)
{
    (void)lParam;
    LOCK();
    Window w = ensure() ? toplevel(hwnd) : 0;
    if (w && msg == WM_CLOSE) {
        /* Asks the window to close, as a window manager does. */
        XEvent e;
        memset(&e, 0, sizeof e);
        e.xclient.type = ClientMessage;
        e.xclient.window = w;
        e.xclient.message_type = atom_protocols;
        e.xclient.format = 32;
        e.xclient.data.l[0] = atom_delete;
        e.xclient.data.l[1] = CurrentTime;
        XSendEvent(dpy, w, False, NoEventMask, &e);
        XFlush(dpy);
    }
    if (w && msg == WM_NCLBUTTONDOWN && wParam == HT_CAPTION) {
        /* The system's move loop: the window follows the pointer until the left button is up.
         * It is then the only one that moves the window. */
        if (drag_window == w) drag_window = 0;
        XWindowAttributes a;
        Window r, child;
        int x, y, wx, wy;
        unsigned mask = 0;
        if (attributes(w, &a) && XQueryPointer(dpy, root, &r, &child, &x, &y, &wx, &wy, &mask)) {
            int dx = x - a.x, dy = y - a.y;
            while ((mask & Button1Mask) && !shutting_down()) {
                UNLOCK();
                usleep(10000);
                LOCK();
                if (!XQueryPointer(dpy, root, &r, &child, &x, &y, &wx, &wy, &mask)) break;
                if (mask & Button1Mask) { XMoveWindow(dpy, w, x - dx, y - dy); XFlush(dpy); }
            }
        }
    }
    UNLOCK();
    return 0;
}

int32_t ReleaseCapture(void)
{
    return 1;   /* the stand-in holds no capture */
}

void keybd_event(uint8_t vk, uint8_t scan, int32_t flags, int32_t extra)
{
    (void)scan; (void)extra;
    LOCK();
    if (ensure() && has_xtest) {
        KeyCode code = keycode_for(vk_keysym(vk));
        if (code) { XTestFakeKeyEvent(dpy, code, !(flags & KEYEVENTF_KEYUP), CurrentTime); XFlush(dpy); }
    }
    UNLOCK();
}

void mouse_event(uint32_t flags, int32_t dx, int32_t dy, uint32_t data, uintptr_t extra)
{
    (void)extra;
    LOCK();
    if (ensure() && has_xtest) {
        if (flags & MOUSEEVENTF_MOVE) {
            if (flags & MOUSEEVENTF_ABSOLUTE)
                XTestFakeMotionEvent(dpy, DefaultScreen(dpy), (int)(dx * DisplayWidth(dpy, DefaultScreen(dpy)) / 65536),
                                     (int)(dy * DisplayHeight(dpy, DefaultScreen(dpy)) / 65536), CurrentTime);
            else
                XTestFakeRelativeMotionEvent(dpy, (int)dx, (int)dy, CurrentTime);
        }
        if (flags & MOUSEEVENTF_LEFTDOWN) { injected_left_down = 1; XTestFakeButtonEvent(dpy, 1, True, CurrentTime); }
        if (flags & MOUSEEVENTF_LEFTUP) XTestFakeButtonEvent(dpy, 1, False, CurrentTime);
        if (flags & MOUSEEVENTF_RIGHTDOWN) XTestFakeButtonEvent(dpy, 3, True, CurrentTime);
        if (flags & MOUSEEVENTF_RIGHTUP) XTestFakeButtonEvent(dpy, 3, False, CurrentTime);
        if (flags & MOUSEEVENTF_MIDDLEDOWN) XTestFakeButtonEvent(dpy, 2, True, CurrentTime);
        if (flags & MOUSEEVENTF_MIDDLEUP) XTestFakeButtonEvent(dpy, 2, False, CurrentTime);
        if (flags & MOUSEEVENTF_WHEEL) {
            unsigned button = (int32_t)data > 0 ? 4 : 5;
            XTestFakeButtonEvent(dpy, button, True, CurrentTime);
            XTestFakeButtonEvent(dpy, button, False, CurrentTime);
        }
        XFlush(dpy);
    }
    UNLOCK();
}

int32_t RegisterHotKey(intptr_t hwnd, int32_t id, int32_t mods, int32_t vk)
{
    LOCK();
    int ok = 0;
    if (ensure()) {
        HotKey h = { hwnd, id, vk, mods, keycode_for(vk_keysym(vk)), x_modifiers(mods) };
        ok = h.code != 0;
        for (int i = 0; ok && i < hotkey_count; i++)
            if (hotkeys[i].code == h.code && hotkeys[i].xmods == h.xmods) ok = 0;
        if (ok) {
            x_error = 0;
            grab(&h, 1);
            XSync(dpy, False);
            if (x_error) {   /* another client holds the key */
                grab(&h, 0);
                XSync(dpy, False);
                ok = 0;
            }
        }
        if (ok) {
            hotkeys = realloc(hotkeys, (hotkey_count + 1) * sizeof *hotkeys);
            hotkeys[hotkey_count++] = h;
        }
    }
    UNLOCK();
    if (ok) start_watcher();
    return ok;
}

int32_t UnregisterHotKey(intptr_t hwnd, int32_t id)
{
    LOCK();
    int ok = 0;
    for (int i = 0; i < hotkey_count; i++) {
        if (hotkeys[i].hwnd != hwnd || hotkeys[i].id != id) continue;
        grab(&hotkeys[i], 0);
        XFlush(dpy);
        hotkeys[i] = hotkeys[--hotkey_count];
        ok = 1;
        break;
    }
    UNLOCK();
    return ok;
}

int32_t SetWindowsHookExA(int32_t id, HOOKPROC proc, int32_t module, int32_t thread)
{
    (void)module; (void)thread;
    if (id != WH_MOUSE_LL) return 0;
    LOCK();
    int ok = ensure();
    if (ok) hook_proc = proc;
    UNLOCK();
    if (ok) start_watcher();
    return ok;
}

int32_t CallNextHookEx(int32_t hook, int32_t code, int32_t wParam, MSLLHOOKSTRUCT *lParam)
{
    (void)hook; (void)code; (void)wParam; (void)lParam;
    return 0;
}
