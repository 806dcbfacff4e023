/*
 * Stand-in for CoreDll.dll, the Windows CE kernel library of the store handheld, which these
 * machines lack. Mono loads it as libCoreDll.so from the program's folder. It holds only the
 * functions the project calls, doing their work on this machine:
 *   KernelIoControl(IOCTL_HAL_GET_DEVICEID)  the device id, built from /etc/machine-id
 *   keybd_event                              a key press or release on the X display (XTest)
 *   ShowWindow                               shows, hides or iconifies an X window
 *   SipShowIM                                the soft input panel: accepts on and off
 */
#include <errno.h>
#include <stdio.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>

#define ERROR_NOT_SUPPORTED 50
#define ERROR_INSUFFICIENT_BUFFER 122
#define IOCTL_HAL_GET_DEVICEID 0x01010054
#define KEYEVENTF_KEYUP 2
#define ID_BYTES 16
#define HEADER_BYTES 20

static Display *display;

static Display *open_display(void)
{
    if (!display) display = XOpenDisplay(NULL);
    return display;
}

/* DEVICE_ID: size, preset id offset and byte count, platform id offset and byte count, then the
 * bytes. The preset id is the first half of the machine id, the platform id the second. */
int KernelIoControl(int code, void *in, int in_size, unsigned char *out, int out_size, int *returned)
{
    unsigned char id[ID_BYTES];
    int header[5] = { HEADER_BYTES + ID_BYTES, HEADER_BYTES, ID_BYTES / 2, HEADER_BYTES + ID_BYTES / 2, ID_BYTES / 2 };
    unsigned int byte;
    FILE *f;
    int i;

    if (code != IOCTL_HAL_GET_DEVICEID || !(f = fopen("/etc/machine-id", "r"))) {
        errno = ERROR_NOT_SUPPORTED;
        return 0;
    }
    for (i = 0; i < ID_BYTES && fscanf(f, "%2x", &byte) == 1; i++) id[i] = (unsigned char)byte;
    fclose(f);
    if (i < ID_BYTES) {
        errno = ERROR_NOT_SUPPORTED;
        return 0;
    }
    if (out_size < header[0]) {
        if (out && out_size >= 4) memcpy(out, &header[0], 4);
        errno = ERROR_INSUFFICIENT_BUFFER;
        return 0;
    }
    memcpy(out, header, sizeof header);
    memcpy(out + HEADER_BYTES, id, ID_BYTES);
    if (returned) *returned = header[0];
    return 1;
}

/* On the device a key goes to the window in the foreground. With no window manager to give X's
 * focus to a window, the topmost shown window takes it first. */
static void focus_foreground(Display *d)
{
    Window focus, root, parent, *children;
    unsigned int n;
    int revert, i;
    XWindowAttributes attrs;

    XGetInputFocus(d, &focus, &revert);
    if (focus != None && focus != PointerRoot) return;
    if (!XQueryTree(d, DefaultRootWindow(d), &root, &parent, &children, &n)) return;
    for (i = (int)n - 1; i >= 0; i--) {
        if (XGetWindowAttributes(d, children[i], &attrs) && attrs.map_state == IsViewable) {
            XSetInputFocus(d, children[i], RevertToPointerRoot, CurrentTime);
            break;
        }
    }
    if (children) XFree(children);
}

/* VK_NUMPAD0..VK_NUMPAD9 (96..105) type the digits, VK_DECIMAL (0x6E) the full stop. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
    KeySym sym = NoSymbol;
    Display *d = open_display();

    if (vk >= 96 && vk <= 105) sym = XK_0 + (vk - 96);
    else if (vk == 0x6E) sym = XK_period;
    if (!d || sym == NoSymbol) return;
    focus_foreground(d);
    XTestFakeKeyEvent(d, XKeysymToKeycode(d, sym), (flags & KEYEVENTF_KEYUP) ? False : True, CurrentTime);
    XSync(d, False);
}

/* The handle may be a child of the top-level window; the window manager acts on the top level. */
static Window top_level(Display *d, Window w)
{
    Window root, parent, *children;
    unsigned int count;

    while (XQueryTree(d, w, &root, &parent, &children, &count)) {
        if (children) XFree(children);
        if (parent == root || parent == 0) break;
        w = parent;
    }
    return w;
}

int ShowWindow(void *hwnd, int cmd)
{
    Display *d = open_display();
    Window w;

    if (!d || !hwnd) return 0;
    w = top_level(d, (Window)hwnd);
    if (cmd == 0) XUnmapWindow(d, w);
    else if (cmd == 2 || cmd == 6 || cmd == 7 || cmd == 11) XIconifyWindow(d, w, DefaultScreen(d));
    else XMapRaised(d, w);
    XSync(d, False);
    return 1;
}

static int sip_shown;

int SipShowIM(int flags)
{
    sip_shown = flags & 1;
    return 1;
}
