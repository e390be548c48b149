/* Stand-in for the Windows user32.dll under Mono, which loads it as libuser32.dll.so:
   GetAsyncKeyState for the left mouse button (VK_LBUTTON, 1), read from the X display with
   XQueryPointer. */
#include <X11/Xlib.h>

static Display *display;

short GetAsyncKeyState(int vKey)
{
    Window root, child;
    int rootX, rootY, winX, winY;
    unsigned int state;

    if (vKey != 1)
        return 0;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return 0;
    if (!XQueryPointer(display, DefaultRootWindow(display), &root, &child, &rootX, &rootY, &winX, &winY, &state))
        return 0;
    return (state & Button1Mask) ? (short)0x8000 : 0;
}
