/* Stand-in for Windows' user32 under mono on X11: PostMessage, RegisterHotKey and
 * UnregisterHotKey, the only functions the suite calls. A message goes to a Windows Forms
 * window as the ClientMessage that mono's X11 driver takes for a posted message; a hotkey is a
 * key grab on the root window whose KeyPress posts WM_HOTKEY with its id. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>

#define WM_HOTKEY 0x312
#define MAX_HOTKEYS 256

typedef struct { intptr_t hwnd; int id; unsigned mods; unsigned vk; int keycode; unsigned state; } Hotkey;

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static Display *dpy;
static Atom post_atom;
static Hotkey hotkeys[MAX_HOTKEYS];
static int hotkey_count;
static int grab_failed;
static int (*old_handler)(Display *, XErrorEvent *);

/* The lock bits (Caps Lock, Num Lock) must not stop a hotkey, so each grab is made with each of
 * their combinations. */
static const unsigned lock_masks[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };
#define MOD_MASKS (ShiftMask | ControlMask | Mod1Mask | Mod4Mask)

static void post(intptr_t hwnd, long msg, long wparam, long lparam)
{
    XEvent ev = { 0 };
    ev.xclient.type = ClientMessage;
    ev.xclient.display = dpy;
    ev.xclient.window = (Window)hwnd;
    ev.xclient.message_type = post_atom;
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = hwnd;
    ev.xclient.data.l[1] = msg;
    ev.xclient.data.l[2] = wparam;
    ev.xclient.data.l[3] = lparam;
    XSendEvent(dpy, (Window)hwnd, False, 0, &ev);
    XFlush(dpy);
}

static void *listen_keys(void *unused)
{
    struct pollfd pfd = { ConnectionNumber(dpy), POLLIN, 0 };
    for (;;) {
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XEvent ev;
            XNextEvent(dpy, &ev);
            if (ev.type != KeyPress) continue;
            for (int i = 0; i < hotkey_count; i++)
                if (hotkeys[i].keycode == (int)ev.xkey.keycode && hotkeys[i].state == (ev.xkey.state & MOD_MASKS))
                    post(hotkeys[i].hwnd, WM_HOTKEY, hotkeys[i].id, (long)(hotkeys[i].vk << 16 | hotkeys[i].mods));
        }
        pthread_mutex_unlock(&lock);
        poll(&pfd, 1, 50);
    }
    return NULL;
}

/* Opens this library's own connection to the display; called with the lock held. */
static int open_display(void)
{
    pthread_t thread;
    if (dpy) return 1;
    dpy = XOpenDisplay(NULL);
    if (!dpy) return 0;
    post_atom = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
    pthread_create(&thread, NULL, listen_keys, NULL);
    pthread_detach(thread);
    return 1;
}

int PostMessage(intptr_t hwnd, unsigned msg, intptr_t wparam, intptr_t lparam)
{
    int ok;
    pthread_mutex_lock(&lock);
    ok = open_display();
    if (ok) post(hwnd, msg, wparam, lparam);
    pthread_mutex_unlock(&lock);
    return ok;
}

/* Windows virtual key codes (the values of System.Windows.Forms.Keys) to X key symbols. */
static KeySym vk_to_keysym(unsigned vk)
{
    if (vk >= 'A' && vk <= 'Z') return XK_a + (vk - 'A');
    if (vk >= '0' && vk <= '9') return XK_0 + (vk - '0');
    if (vk >= 0x70 && vk <= 0x7B) return XK_F1 + (vk - 0x70);
    if (vk == 0x0D) return XK_Return;
    if (vk == 0x20) return XK_space;
    return NoSymbol;
}

/* Windows modifier bits: Alt 1, Ctrl 2, Shift 4, Win 8. */
static unsigned mods_to_state(unsigned mods)
{
    return (mods & 1 ? Mod1Mask : 0) | (mods & 2 ? ControlMask : 0) | (mods & 4 ? ShiftMask : 0) | (mods & 8 ? Mod4Mask : 0);
}

/* A grab that another program holds raises BadAccess; this records it instead of ending the
 * process, and hands errors of other connections to the handler that was there before. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d != dpy) return old_handler ? old_handler(d, e) : 0;
    grab_failed = 1;
    return 0;
}

static void grab(Hotkey *h, int on)
{
    Window root = DefaultRootWindow(dpy);
    for (int i = 0; i < 4; i++) {
        if (on) XGrabKey(dpy, h->keycode, h->state | lock_masks[i], root, False, GrabModeAsync, GrabModeAsync);
        else XUngrabKey(dpy, h->keycode, h->state | lock_masks[i], root);
    }
}

int RegisterHotKey(intptr_t hwnd, int id, unsigned mods, unsigned vk)
{
    Hotkey h = { hwnd, id, mods, vk, 0, mods_to_state(mods) };
    int ok = 0;
    pthread_mutex_lock(&lock);
    KeySym sym = vk_to_keysym(vk);
    if (open_display() && sym != NoSymbol && hotkey_count < MAX_HOTKEYS) {
        h.keycode = XKeysymToKeycode(dpy, sym);
        ok = h.keycode != 0;
        for (int i = 0; i < hotkey_count && ok; i++)
            if ((hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) || (hotkeys[i].keycode == h.keycode && hotkeys[i].state == h.state))
                ok = 0;
    }
    if (ok) {
        grab_failed = 0;
        old_handler = XSetErrorHandler(on_error);
        grab(&h, 1);
        XSync(dpy, False);
        XSetErrorHandler(old_handler);
        if (grab_failed) {
            grab(&h, 0);
            XSync(dpy, False);
            ok = 0;
        } else {
            hotkeys[hotkey_count++] = h;
        }
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(intptr_t hwnd, int id)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < hotkey_count; i++) {
        if (hotkeys[i].hwnd != hwnd || hotkeys[i].id != id) continue;
        grab(&hotkeys[i], 0);
        XFlush(dpy);
        hotkeys[i] = hotkeys[--hotkey_count];
        ok = 1;
        break;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
