/* Stand-in for the Windows user32.dll under Mono, which loads it as libuser32.dll.so:
   GetAsyncKeyState for the mouse buttons, read from the X display with XQueryPointer. */
#include <X11/Xlib.h>

static Display *display;

short GetAsyncKeyState(int vKey)
{
    /* VK_LBUTTON 1, VK_RBUTTON 2, VK_MBUTTON 4 */
    static const unsigned int masks[] = {0, Button1Mask, Button3Mask, 0, Button2Mask};
    Window root, child;
    int rootX, rootY, winX, winY;
    unsigned int state;

    if (vKey < 1 || vKey > 4 || masks[vKey] == 0)
        return 0;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return 0;
    if (!XQueryPointer(display, DefaultRootWindow(display), &root, &child, &rootX, &rootY, &winX, &winY, &state))
        return 0;
    return (state & masks[vKey]) ? (short)0x8000 : 0;
}
