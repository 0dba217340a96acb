/*
 * Stand-in for keybd_event of the Windows user32.dll, which Mono does not have. DaGo Manager
 * declares it as Send_Key_Down and Send_Key_Up; the program's config maps "user32.DLL" to this
 * library. The key is pressed (flags without 2, KEYEVENTF_KEYUP) or released (flags with 2) on
 * the X display through the XTest extension, so it reaches the focused window as a real key.
 * The program sends the Space key; its virtual-key code, like those of digits and letters, is
 * also its X keysym.
 */
#include <X11/Xlib.h>
#include <X11/extensions/XTest.h>

void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
    static Display *display;
    KeyCode code;

    if (!display && !(display = XOpenDisplay(NULL)))
        return;
    code = XKeysymToKeycode(display, (KeySym)vk);
    if (!code)
        return;
    XTestFakeKeyEvent(display, code, (flags & 2) ? False : True, CurrentTime);
    XFlush(display);
}
