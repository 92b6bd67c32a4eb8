/*
 * winstub.c - stand-in for the Windows DLL calls of the program (user32, winmm, kernel32)
 * when it runs under Mono on Linux/X11. Mapped by the <dllmap> entries in src/App.config.
 *
 *   cc -shared -fPIC -o libwinstub.so winstub.c -lX11      (put libwinstub.so beside the exe)
 *
 * Keys are answered from the X server's keyboard (XQueryKeymap), window calls act on the X
 * window the handle names (Mono's WinForms handles are X window ids), the joystick answers
 * "unplugged", SetThreadExecutionState keeps and returns the previous state.
 * keybd_event sends the key through XTest (libXtst.so.6, loaded when present).
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/XF86keysym.h>
#include <dlfcn.h>
#include <pthread.h>
#include <stdint.h>

static Display *dpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int x_failed;

static int on_error(Display *d, XErrorEvent *e) { (void)d; (void)e; x_failed = 1; return 0; }

/* Opens the display once; returns NULL without a display. Call with lock held. */
static Display *display(void)
{
    if (!dpy) {
        dpy = XOpenDisplay(NULL);
        if (dpy) XSetErrorHandler(on_error);
    }
    x_failed = 0;
    return dpy;
}

/* Windows virtual-key code -> up to two X keysyms. */
static int vk_keysyms(int vk, KeySym ks[2])
{
    ks[1] = NoSymbol;
    if (vk >= '0' && vk <= '9') { ks[0] = XK_0 + (vk - '0'); return 1; }
    if (vk >= 'A' && vk <= 'Z') { ks[0] = XK_a + (vk - 'A'); return 1; }
    if (vk >= 0x60 && vk <= 0x69) { ks[0] = XK_KP_0 + (vk - 0x60); return 1; }
    if (vk >= 0x70 && vk <= 0x87) { ks[0] = XK_F1 + (vk - 0x70); return 1; }
    switch (vk) {
    case 0x08: ks[0] = XK_BackSpace; break;
    case 0x09: ks[0] = XK_Tab; break;
    case 0x0C: ks[0] = XK_KP_Begin; break;
    case 0x0D: ks[0] = XK_Return; ks[1] = XK_KP_Enter; break;
    case 0x10: ks[0] = XK_Shift_L; ks[1] = XK_Shift_R; break;
    case 0x11: ks[0] = XK_Control_L; ks[1] = XK_Control_R; break;
    case 0x12: ks[0] = XK_Alt_L; ks[1] = XK_Alt_R; break;
    case 0x13: ks[0] = XK_Pause; break;
    case 0x14: ks[0] = XK_Caps_Lock; break;
    case 0x1B: ks[0] = XK_Escape; break;
    case 0x20: ks[0] = XK_space; break;
    case 0x21: ks[0] = XK_Prior; break;
    case 0x22: ks[0] = XK_Next; break;
    case 0x23: ks[0] = XK_End; break;
    case 0x24: ks[0] = XK_Home; break;
    case 0x25: ks[0] = XK_Left; break;
    case 0x26: ks[0] = XK_Up; break;
    case 0x27: ks[0] = XK_Right; break;
    case 0x28: ks[0] = XK_Down; break;
    case 0x2C: ks[0] = XK_Print; break;
    case 0x2D: ks[0] = XK_Insert; break;
    case 0x2E: ks[0] = XK_Delete; break;
    case 0x5B: ks[0] = XK_Super_L; break;
    case 0x5C: ks[0] = XK_Super_R; break;
    case 0x5D: ks[0] = XK_Menu; break;
    case 0x6A: ks[0] = XK_KP_Multiply; break;
    case 0x6B: ks[0] = XK_KP_Add; break;
    case 0x6C: ks[0] = XK_KP_Separator; break;
    case 0x6D: ks[0] = XK_KP_Subtract; break;
    case 0x6E: ks[0] = XK_KP_Decimal; break;
    case 0x6F: ks[0] = XK_KP_Divide; break;
    case 0x90: ks[0] = XK_Num_Lock; break;
    case 0x91: ks[0] = XK_Scroll_Lock; break;
    case 0xA0: ks[0] = XK_Shift_L; break;
    case 0xA1: ks[0] = XK_Shift_R; break;
    case 0xA2: ks[0] = XK_Control_L; break;
    case 0xA3: ks[0] = XK_Control_R; break;
    case 0xA4: ks[0] = XK_Alt_L; break;
    case 0xA5: ks[0] = XK_Alt_R; break;
    case 0xAD: ks[0] = XF86XK_AudioMute; break;
    case 0xAE: ks[0] = XF86XK_AudioLowerVolume; break;
    case 0xAF: ks[0] = XF86XK_AudioRaiseVolume; break;
    case 0xBA: ks[0] = XK_semicolon; break;
    case 0xBB: ks[0] = XK_plus; ks[1] = XK_equal; break;
    case 0xBC: ks[0] = XK_comma; break;
    case 0xBD: ks[0] = XK_minus; break;
    case 0xBE: ks[0] = XK_period; break;
    case 0xBF: ks[0] = XK_slash; ks[1] = XK_numbersign; break;
    case 0xC0: ks[0] = XK_grave; ks[1] = XK_odiaeresis; break;
    case 0xDB: ks[0] = XK_bracketleft; ks[1] = XK_ssharp; break;
    case 0xDC: ks[0] = XK_backslash; ks[1] = XK_dead_circumflex; break;
    case 0xDD: ks[0] = XK_bracketright; ks[1] = XK_dead_acute; break;
    case 0xDE: ks[0] = XK_apostrophe; ks[1] = XK_adiaeresis; break;
    case 0xE2: ks[0] = XK_less; break;
    default: return 0;
    }
    return ks[1] == NoSymbol ? 1 : 2;
}

/* user32 GetAsyncKeyState: bit 15 set while the key (or mouse button) is down. */
short GetAsyncKeyState(int vk)
{
    short r = 0;
    pthread_mutex_lock(&lock);
    Display *d = display();
    if (d) {
        if (vk == 0x01 || vk == 0x02 || vk == 0x04) {
            Window root, child; int rx, ry, wx, wy; unsigned int mask = 0;
            XQueryPointer(d, DefaultRootWindow(d), &root, &child, &rx, &ry, &wx, &wy, &mask);
            unsigned int b = vk == 0x01 ? Button1Mask : vk == 0x02 ? Button3Mask : Button2Mask;
            if (mask & b) r = (short)0x8000;
        } else {
            KeySym ks[2]; int n = vk_keysyms(vk, ks);
            char keys[32];
            if (n) XQueryKeymap(d, keys);
            for (int i = 0; i < n; i++) {
                KeyCode kc = XKeysymToKeycode(d, ks[i]);
                if (kc && (keys[kc / 8] & (1 << (kc % 8)))) r = (short)0x8000;
            }
        }
    }
    pthread_mutex_unlock(&lock);
    return r;
}

/* user32 keybd_event: flag 2 = KEYEVENTF_KEYUP. Sent through XTest where it is available. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
    (void)scan; (void)extra;
    static int (*fake)(Display *, unsigned int, int, unsigned long);
    static int tried;
    pthread_mutex_lock(&lock);
    if (!tried) {
        tried = 1;
        void *h = dlopen("libXtst.so.6", RTLD_NOW);
        if (h) fake = (int (*)(Display *, unsigned int, int, unsigned long))dlsym(h, "XTestFakeKeyEvent");
    }
    Display *d = display();
    KeySym ks[2];
    if (d && fake && vk_keysyms(vk, ks)) {
        KeyCode kc = XKeysymToKeycode(d, ks[0]);
        if (kc) { fake(d, kc, (flags & 2) ? False : True, CurrentTime); XSync(d, False); }
    }
    pthread_mutex_unlock(&lock);
}

typedef struct { int32_t left, top, right, bottom; } RECT;

/* user32 GetWindowRect: the window's bounds in screen coordinates; 0 when it fails. */
int GetWindowRect(intptr_t hwnd, RECT *r)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    Display *d = display();
    if (d && hwnd) {
        XWindowAttributes a; Window child; int x = 0, y = 0;
        if (XGetWindowAttributes(d, (Window)hwnd, &a) &&
            XTranslateCoordinates(d, (Window)hwnd, a.root, 0, 0, &x, &y, &child) && !x_failed) {
            r->left = x; r->top = y; r->right = x + a.width; r->bottom = y + a.height;
            ok = 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* user32 SetForegroundWindow: raise and focus; 0 when the window cannot be reached. */
int SetForegroundWindow(intptr_t hwnd)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    Display *d = display();
    if (d && hwnd) {
        XRaiseWindow(d, (Window)hwnd);
        XSetInputFocus(d, (Window)hwnd, RevertToParent, CurrentTime);
        XSync(d, False);
        ok = !x_failed;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* user32 ShowWindow: 0 = SW_HIDE unmaps, any other command maps; returns whether it was visible. */
int ShowWindow(intptr_t hwnd, int cmd)
{
    int was = 0;
    pthread_mutex_lock(&lock);
    Display *d = display();
    if (d && hwnd) {
        XWindowAttributes a;
        if (XGetWindowAttributes(d, (Window)hwnd, &a) && !x_failed) {
            was = a.map_state != IsUnmapped;
            if (cmd == 0) XUnmapWindow(d, (Window)hwnd); else XMapWindow(d, (Window)hwnd);
            XSync(d, False);
        }
    }
    pthread_mutex_unlock(&lock);
    return was;
}

/* user32 SetWindowPos: flags 1 = SWP_NOSIZE, 2 = SWP_NOMOVE, 4 = SWP_NOZORDER,
 * 0x40 = SWP_SHOWWINDOW, 0x80 = SWP_HIDEWINDOW. hWndInsertAfter 0 (HWND_TOP) or -1
 * (HWND_TOPMOST) raises, 1 (HWND_BOTTOM) lowers. Returns 0 when the window cannot be reached. */
int SetWindowPos(intptr_t hwnd, intptr_t after, int x, int y, int cx, int cy, int flags)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    Display *d = display();
    if (d && hwnd) {
        Window w = (Window)hwnd;
        if (!(flags & 1) && !(flags & 2)) XMoveResizeWindow(d, w, x, y, cx > 0 ? cx : 1, cy > 0 ? cy : 1);
        else if (!(flags & 2)) XMoveWindow(d, w, x, y);
        else if (!(flags & 1)) XResizeWindow(d, w, cx > 0 ? cx : 1, cy > 0 ? cy : 1);
        if (!(flags & 4)) { if (after == 1) XLowerWindow(d, w); else if (after == 0 || after == -1) XRaiseWindow(d, w); }
        if (flags & 0x40) XMapWindow(d, w);
        if (flags & 0x80) XUnmapWindow(d, w);
        XSync(d, False);
        ok = !x_failed;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* winmm joyGetPosEx: no joystick is attached, JOYERR_UNPLUGGED (JOYERR_BASE 160 + 7). */
int joyGetPosEx(int id, void *info)
{
    (void)id; (void)info;
    return 167;
}

/* kernel32 SetThreadExecutionState: returns the previous state (0 would mean failure);
 * without ES_CONTINUOUS the call only resets the idle timer and the state stays. */
uint32_t SetThreadExecutionState(uint32_t flags)
{
    static __thread uint32_t state = 0x80000000u;
    uint32_t prev = state;
    if (flags & 0x80000000u) state = flags;
    return prev;
}
