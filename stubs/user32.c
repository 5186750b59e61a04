/*
 * Stand-in for the Windows user32.dll, over X11 (Xlib), so that Window Hider runs under Mono and
 * Xvfb. It holds only the entry points that the program declares. A window handle is an X window
 * id; the top-level windows are the root window's children.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/Xatom.h>
#include <X11/keysym.h>
#include <X11/XF86keysym.h>
#include <X11/extensions/XRes.h>
#include <X11/extensions/XTest.h>
#include <pthread.h>
#include <stdint.h>
#include <string.h>

typedef int (*EnumProc)(int hwnd, int lParam);

static Display *dpy;   /* the calls' own connection */
static Display *keys;  /* holds the hotkey grabs; a thread reads its key presses */
static int failed;
static int (*earlier_handler)(Display *, XErrorEvent *);

static int on_error(Display *d, XErrorEvent *e) { (void)d; failed = e->error_code; return 0; }

/* X errors of a call are caught, not fatal: trap before it, untrap gives the error code or 0. */
static Display *trap(Display *d) { failed = 0; earlier_handler = XSetErrorHandler(on_error); return d; }
static int untrap(Display *d) { XSync(d, False); XSetErrorHandler(earlier_handler); return failed; }

static Display *display(void) {
    if (!dpy) dpy = XOpenDisplay(NULL);
    return dpy;
}

#define WIN(h) ((Window)(uintptr_t)(h))

int EnumWindows(EnumProc proc, int lParam) {
    Display *d = display();
    Window root, parent, *kids = NULL;
    unsigned n, i;
    if (!d || !XQueryTree(d, DefaultRootWindow(d), &root, &parent, &kids, &n)) return 0;
    for (i = 0; i < n && proc((int)kids[i], lParam); i++) {}
    if (kids) XFree(kids);
    return 1;
}

/* Copies at most max - 1 bytes of s, not splitting a UTF-8 character; gives the length. */
static int copy_text(char *buf, int max, const char *s) {
    int n = s ? (int)strlen(s) : 0;
    if (max <= 0) return 0;
    if (n > max - 1) {
        n = max - 1;
        while (n > 0 && (s[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, s, n);
    buf[n] = 0;
    return n;
}

int GetClassName(void *hwnd, char *buf, int max) {
    Display *d = trap(display());
    XClassHint hint = {NULL, NULL};
    int n = 0;
    if (XGetClassHint(d, WIN(hwnd), &hint)) n = copy_text(buf, max, hint.res_class);
    else copy_text(buf, max, "");
    if (hint.res_name) XFree(hint.res_name);
    if (hint.res_class) XFree(hint.res_class);
    untrap(d);
    return n;
}

int GetWindowText(void *hwnd, char *buf, int max) {
    Display *d = trap(display());
    Atom type;
    int format, n;
    unsigned long count, after;
    unsigned char *utf8 = NULL;
    char *name = NULL;
    XGetWindowProperty(d, WIN(hwnd), XInternAtom(d, "_NET_WM_NAME", False), 0, 1024, False,
                       XInternAtom(d, "UTF8_STRING", False), &type, &format, &count, &after, &utf8);
    if (utf8 && count) n = copy_text(buf, max, (char *)utf8);
    else if (XFetchName(d, WIN(hwnd), &name)) n = copy_text(buf, max, name);
    else n = copy_text(buf, max, "");
    if (utf8) XFree(utf8);
    if (name) XFree(name);
    untrap(d);
    return n;
}

int IsWindowVisible(void *hwnd) {
    Display *d = trap(display());
    XWindowAttributes a;
    int ok = XGetWindowAttributes(d, WIN(hwnd), &a);
    untrap(d);
    return ok && a.map_state == IsViewable;
}

/* The owner's pid from _NET_WM_PID, else from the X-Resource extension's client ids. */
int GetWindowThreadProcessId(void *hwnd, int *pid) {
    Display *d = trap(display());
    Atom type;
    int format, found = 0;
    unsigned long count, after;
    unsigned char *data = NULL;
    if (XGetWindowProperty(d, WIN(hwnd), XInternAtom(d, "_NET_WM_PID", False), 0, 1, False, XA_CARDINAL,
                           &type, &format, &count, &after, &data) == Success && data && count == 1)
        found = (int)*(long *)data;
    if (data) XFree(data);
    if (found <= 0) {
        XResClientIdSpec spec = {WIN(hwnd), XRES_CLIENT_ID_PID_MASK};
        XResClientIdValue *ids = NULL;
        long n = 0, i;
        if (XResQueryClientIds(d, 1, &spec, &n, &ids) == Success) {
            for (i = 0; i < n && found <= 0; i++) found = XResGetClientPid(&ids[i]);
            XResClientIdsDestroy(n, ids);
        }
    }
    untrap(d);
    if (found < 0) found = 0;
    if (pid) *pid = found;
    return found;
}

/* 0 unmaps the window; any other command maps and raises it. Gives the earlier visibility. */
int ShowWindow(void *hwnd, int cmd) {
    int was = IsWindowVisible(hwnd);
    Display *d = trap(display());
    if (cmd == 0) XUnmapWindow(d, WIN(hwnd));
    else XMapRaised(d, WIN(hwnd));
    untrap(d);
    return was;
}

int SetForegroundWindow(void *hwnd) {
    Display *d = trap(display());
    Window w = WIN(hwnd), root, parent, *kids;
    unsigned n;
    /* The top-level window that holds hwnd is the root's child on its way up. */
    while (XQueryTree(d, w, &root, &parent, &kids, &n)) {
        if (kids) XFree(kids);
        if (parent == root || parent == None) break;
        w = parent;
    }
    XRaiseWindow(d, w);
    XSetInputFocus(d, w, RevertToParent, CurrentTime);
    return untrap(d) == 0;
}

/* Hotkeys: a key grab on the root; a press is posted to the form as WM_HOTKEY, in the
 * ClientMessage that Mono's X11 driver turns into a message for the window's WndProc. */
#define MAX_HOTKEYS 32
static struct { Window hwnd; int id, fs, vk; KeyCode code; unsigned mods; } hot[MAX_HOTKEYS];
static int nhot;
static pthread_mutex_t hot_lock = PTHREAD_MUTEX_INITIALIZER;
/* Caps Lock and Num Lock do not change a hotkey. */
static const unsigned lock_mods[] = {0, LockMask, Mod2Mask, LockMask | Mod2Mask};

static void grab(KeyCode code, unsigned mods, int on);

/* Takes entry i out (hot_lock held); the grab stays while another entry holds the same keystroke. */
static void drop(int i) {
    int j, shared = 0;
    for (j = 0; j < nhot; j++)
        if (j != i && hot[j].code == hot[i].code && hot[j].mods == hot[i].mods) shared = 1;
    if (!shared) grab(hot[i].code, hot[i].mods, 0);
    XFlush(keys);
    hot[i] = hot[--nhot];
}

static void *post_hotkeys(void *unused) {
    XEvent ev;
    int i;
    (void)unused;
    for (;;) {
        XNextEvent(keys, &ev);
        /* As on Windows, a window's hotkeys go with the window. */
        if (ev.type == DestroyNotify) {
            pthread_mutex_lock(&hot_lock);
            for (i = 0; i < nhot; i++)
                if (hot[i].hwnd == ev.xdestroywindow.window) drop(i--);
            pthread_mutex_unlock(&hot_lock);
        }
        if (ev.type != KeyPress) continue;
        pthread_mutex_lock(&hot_lock);
        for (i = 0; i < nhot; i++) {
            if (hot[i].code != ev.xkey.keycode || hot[i].mods != (ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask))) continue;
            XEvent msg;
            memset(&msg, 0, sizeof msg);
            msg.xclient.type = ClientMessage;
            msg.xclient.window = hot[i].hwnd;
            msg.xclient.message_type = XInternAtom(keys, "_SWF_PostMessageAtom", False);
            msg.xclient.format = 32;
            msg.xclient.data.l[0] = (long)hot[i].hwnd;
            msg.xclient.data.l[1] = 0x312; /* WM_HOTKEY */
            msg.xclient.data.l[2] = hot[i].id;
            msg.xclient.data.l[3] = ((long)hot[i].vk << 16) | hot[i].fs;
            XSendEvent(keys, hot[i].hwnd, False, NoEventMask, &msg);
            XFlush(keys);
        }
        pthread_mutex_unlock(&hot_lock);
    }
    return NULL;
}

static void grab(KeyCode code, unsigned mods, int on) {
    unsigned i;
    for (i = 0; i < sizeof lock_mods / sizeof *lock_mods; i++) {
        if (on) XGrabKey(keys, code, mods | lock_mods[i], DefaultRootWindow(keys), False, GrabModeAsync, GrabModeAsync);
        else XUngrabKey(keys, code, mods | lock_mods[i], DefaultRootWindow(keys));
    }
}

/* vk 112..135 are F1..F24; fs: Alt 1, Ctrl 2, Shift 4. Gives 0 when another client holds the keystroke. */
int RegisterHotKey(void *hwnd, int id, int fs, int vk) {
    pthread_t listener;
    KeyCode code;
    unsigned mods = (fs & 1 ? Mod1Mask : 0) | (fs & 2 ? ControlMask : 0) | (fs & 4 ? ShiftMask : 0);
    if (vk < 112 || vk > 135 || nhot == MAX_HOTKEYS) return 0;
    if (!keys) {
        if (!(keys = XOpenDisplay(NULL))) return 0;
        pthread_create(&listener, NULL, post_hotkeys, NULL);
    }
    code = XKeysymToKeycode(keys, XK_F1 + (vk - 112));
    if (!code) return 0;
    trap(keys);
    grab(code, mods, 1);
    XSelectInput(keys, WIN(hwnd), StructureNotifyMask);
    if (untrap(keys)) {
        grab(code, mods, 0);
        XFlush(keys);
        return 0;
    }
    pthread_mutex_lock(&hot_lock);
    hot[nhot].hwnd = WIN(hwnd);
    hot[nhot].id = id;
    hot[nhot].fs = fs;
    hot[nhot].vk = vk;
    hot[nhot].code = code;
    hot[nhot++].mods = mods;
    pthread_mutex_unlock(&hot_lock);
    return 1;
}

int UnregisterHotKey(void *hwnd, int id) {
    int i, done = 0;
    pthread_mutex_lock(&hot_lock);
    for (i = 0; i < nhot; i++) {
        if (hot[i].hwnd != WIN(hwnd) || hot[i].id != id) continue;
        drop(i--);
        done = 1;
    }
    pthread_mutex_unlock(&hot_lock);
    return done;
}

/* The custom actions' mute key (VK_VOLUME_MUTE) goes on as XF86AudioMute; the speakers are a device. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, uintptr_t extra) {
    Display *d = display();
    KeyCode code;
    (void)scan;
    (void)extra;
    if (vk != 0xAD || !d || !(code = XKeysymToKeycode(d, XF86XK_AudioMute))) return;
    XTestFakeKeyEvent(d, code, !(flags & 2), CurrentTime); /* 2 is KEYEVENTF_KEYUP */
    XFlush(d);
}
