/* Stand-in for user32's keybd_event, with which the on-screen keyboards type (CreKeyBtn and
 * Form_pos' ENTER key). On Windows it puts a key press into the input queue of the focused
 * control; here XTest fakes the key on the X display, and the focused Mono control receives it
 * once the click handler has returned. Built as libuser32.so beside the exe. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>

#define KEYEVENTF_KEYUP 0x2

static Display *display;

/* Windows virtual-key code to X keysym, for the keys the program sends. */
static KeySym keysym_of(unsigned char vk)
{
    if (vk >= '0' && vk <= '9')
        return XK_0 + (vk - '0');
    if (vk >= 'A' && vk <= 'Z')
        return XK_a + (vk - 'A');
    switch (vk) {
    case 110: return XK_period;   /* VK_DECIMAL */
    case 13: return XK_Return;
    case 27: return XK_Escape;
    case 8: return XK_BackSpace;
    }
    return NoSymbol;
}

void keybd_event(unsigned char vk, unsigned char scan, long flags, long extra)
{
    KeyCode code;
    (void)scan; (void)extra;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return;
    code = XKeysymToKeycode(display, keysym_of(vk));
    if (code == 0)
        return;
    XTestFakeKeyEvent(display, code, (flags & KEYEVENTF_KEYUP) ? False : True, CurrentTime);
    XFlush(display);
}
