/* Stand-in for the Windows DLLs the program declares (user32, gdi32, winmm, kernel32), as one
 * native library that Mono reaches through the <dllmap> entries in AutoScreen.exe.config.
 * Keyboard, windows and pointer come from the X display; the display device (CreateDCA ...
 * DeleteObject) and sound (mciExecute) are plain stand-ins: no device context, no bitmap, no
 * sound. */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>
#include <X11/extensions/XRes.h>
#include <pthread.h>
#include <string.h>
#include <unistd.h>
#include <time.h>

typedef struct { int x, y; } POINT;
typedef struct { int left, top, right, bottom; } RECT;

static Display *dpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
/* How often each key went down, and how many of those each virtual key has answered for (the
 * result's low bit: pressed since the last call for that virtual key). Both the watcher and the
 * calls count, from the last keymap either of them saw, so one press is counted once. */
static unsigned int presses[256];
static unsigned int answered[256][2];
static char was[32];
static pthread_t watcher;
static volatile int stopping;

static XErrorHandler previous;

/* An error on this library's own connection (a window gone in the meantime) only fails that
 * call, as a stale handle does on Windows; other connections keep the handler they had. */
static int ignore(Display *d, XErrorEvent *e) { return d == dpy ? 0 : previous(d, e); }

static Display *display(void) {
    if (!dpy) { XInitThreads(); dpy = XOpenDisplay(NULL); previous = XSetErrorHandler(ignore); }
    return dpy;
}

/* Reads the keymap and counts the keys that went down since the last reading; under the lock. */
static void look(Display *d, char now[32]) {
    XQueryKeymap(d, now);
    for (int i = 0; i < 256; i++)
        if ((now[i / 8] >> (i % 8)) & 1 && !((was[i / 8] >> (i % 8)) & 1)) presses[i]++;
    memcpy(was, now, sizeof was);
}

/* Watches the keyboard on its own connection, so a tap between two polls is still seen. */
static void *watch(void *unused) {
    Display *d = XOpenDisplay(NULL);
    char now[32];
    struct timespec pause = {0, 5000000};
    for (; d && !stopping; nanosleep(&pause, NULL)) {
        pthread_mutex_lock(&lock);
        look(d, now);
        pthread_mutex_unlock(&lock);
    }
    if (d) XCloseDisplay(d);
    return unused;
}

/* The watcher stops before the process's libraries go away. */
__attribute__((destructor)) static void stop(void) {
    stopping = 1;
    if (watcher) pthread_join(watcher, NULL);
}

/* The X key codes of a virtual key: Menu and ControlKey stand for either side's key. */
static int keycodes(int vk, KeyCode code[2]) {
    KeySym sym = 0, other = 0;
    if (vk >= 'A' && vk <= 'Z') sym = XK_a + vk - 'A';
    else if (vk >= 0x70 && vk <= 0x87) sym = XK_F1 + vk - 0x70;
    else if (vk == 0x12) sym = XK_Alt_L, other = XK_Alt_R;
    else if (vk == 0xA4) sym = XK_Alt_L;
    else if (vk == 0x11) sym = XK_Control_L, other = XK_Control_R;
    else if (vk == 0x2C) sym = XK_Print;
    if (!sym || !display()) return 0;
    code[0] = XKeysymToKeycode(dpy, sym);
    code[1] = other ? XKeysymToKeycode(dpy, other) : 0;
    return code[0] != 0;
}

/* &H8000 while the key is down; 1 when it went down since the last call for it. */
int GetAsyncKeyState(int vk) {
    char keys[32];
    KeyCode code[2];
    int result = 0;
    pthread_mutex_lock(&lock);
    if (!watcher && display()) pthread_create(&watcher, NULL, watch, NULL);
    if (keycodes(vk, code)) {
        look(dpy, keys);
        for (int i = 0; i < 2 && code[i]; i++) {
            if ((keys[code[i] / 8] >> (code[i] % 8)) & 1) result |= 0x8000;
            if (answered[vk & 255][i] != presses[code[i]]) { answered[vk & 255][i] = presses[code[i]]; result |= 1; }
        }
    }
    pthread_mutex_unlock(&lock);
    return result;
}

/* Presses (flags 0) or releases (flags 2, KEYEVENTF_KEYUP) a key through XTEST. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra) {
    KeyCode code[2];
    if (!keycodes(vk, code)) return;
    struct timespec pause = {0, 20000000};
    XTestFakeKeyEvent(dpy, code[0], !(flags & 2), CurrentTime);
    XSync(dpy, False);
    /* A press lasts until the watcher has seen it, so it is counted once, as a typed key is. */
    if (!(flags & 2)) nanosleep(&pause, NULL);
}

/* The nearest window at or above w that carries the property. */
static Window owner(Window w, Atom property) {
    Window root, parent, *children;
    unsigned int count;
    Atom type; int format; unsigned long n, after; unsigned char *data;
    while (w) {
        if (XGetWindowProperty(dpy, w, property, 0, 1, False, AnyPropertyType, &type, &format, &n, &after, &data) == Success && data) {
            XFree(data);
            if (type != None) return w;
        }
        if (!XQueryTree(dpy, w, &root, &parent, &children, &count)) return 0;
        if (children) XFree(children);
        w = parent == root ? 0 : parent;
    }
    return 0;
}

long GetForegroundWindow(void) {
    Window w = 0; int revert;
    if (display()) XGetInputFocus(dpy, &w, &revert);
    return w > PointerRoot ? owner(w, XA_WM_NAME) : 0;
}

static int copy(char *buffer, const char *text, int size) {
    int n = text ? (int)strlen(text) : 0;
    if (n >= size) n = size - 1;
    if (n < 0) return 0;
    memcpy(buffer, text, n);
    buffer[n] = 0;
    return n;
}

int GetWindowTextA(unsigned int w, char *buffer, int size) {
    char *name = NULL;
    int n;
    if (!w || !display() || !XFetchName(dpy, (Window)w, &name)) return copy(buffer, "", size);
    n = copy(buffer, name, size);
    XFree(name);
    return n;
}

int GetClassNameA(unsigned int w, char *buffer, int size) {
    XClassHint hint = {0};
    int n;
    if (!w || !display() || !XGetClassHint(dpy, (Window)w, &hint)) return copy(buffer, "", size);
    n = copy(buffer, hint.res_class, size);
    XFree(hint.res_name);
    XFree(hint.res_class);
    return n;
}

int GetWindowRect(unsigned int w, RECT *rect) {
    XWindowAttributes a;
    Window child;
    if (!w || !display() || !XGetWindowAttributes(dpy, (Window)w, &a)) return 0;
    XTranslateCoordinates(dpy, (Window)w, a.root, 0, 0, &rect->left, &rect->top, &child);
    rect->right = rect->left + a.width;
    rect->bottom = rect->top + a.height;
    return 1;
}

int GetCursorPos(POINT *point) {
    Window root, child; int wx, wy; unsigned int mask;
    if (!display()) return 0;
    return XQueryPointer(dpy, DefaultRootWindow(dpy), &root, &child, &point->x, &point->y, &wx, &wy, &mask);
}

/* The process id of the X client that made the window (the X-Resource extension); the thread
 * id returned is 1, or 0 for no such window. */
int GetWindowThreadProcessId(long w, int *pid) {
    XResClientIdSpec spec = {(XID)w, XRES_CLIENT_ID_PID_MASK};
    XResClientIdValue *ids;
    long count;
    int found = 0;
    if (!w || !display() || XResQueryClientIds(dpy, 1, &spec, &count, &ids) != Success) return 0;
    for (long i = 0; i < count; i++)
        if (XResGetClientPid(&ids[i]) > 0) *pid = XResGetClientPid(&ids[i]), found = 1;
    XResClientIdsDestroy(count, ids);
    return found;
}

/* No 8.3 names here: a path that exists is copied as it is, and 0 means it does not exist. */
int GetShortPathNameA(const char *path, char *buffer, int size) {
    int n = (int)strlen(path);
    if (access(path, F_OK) != 0) return 0;
    if (n >= size) return n + 1;
    return copy(buffer, path, size);
}

/* Display device and sound: no device context, no bitmap, no sound. */
int CreateDCA(const char *driver, const char *device, const char *output, const char *init) { return 0; }
int CreateCompatibleDC(int dc) { return 0; }
int CreateCompatibleBitmap(int dc, int width, int height) { return 0; }
int GetDeviceCaps(int dc, int index) { return 0; }
int SelectObject(int dc, int object) { return 0; }
int BitBlt(int dc, int x, int y, int w, int h, int source, int sx, int sy, int op) { return 0; }
int DeleteDC(int dc) { return 0; }
int DeleteObject(int object) { return 0; }
int mciExecute(const char *command) { return 0; }
