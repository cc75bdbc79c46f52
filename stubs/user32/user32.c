/* Stand-in for Windows' user32.dll, built off Windows into SMS Deliverer's output folder as
 * libuser32.so and mapped to "user32" by the <dllmap> of stubs/user32/App.config.
 * There are no Win32 windows here: FindWindowA finds none, so a second copy of the program
 * never hands its command line on; SendMessageA and ShowWindow do nothing.
 * keybd_event sends the key to the focused X11 window through the XTest extension. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>

#define VK_DELETE 0x2E
#define KEYEVENTF_KEYUP 0x2

int FindWindowA(const char *class_name, const char *window_name) { return 0; }

int SendMessageA(int hwnd, int msg, int wparam, void *lparam) { return 0; }

int ShowWindow(int hwnd, int cmd) { return 0; }

/* Virtual-key codes of digits and letters are their ASCII codes, as are those keysyms. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
    static Display *display;
    if (!display && !(display = XOpenDisplay(NULL))) return;
    KeyCode code = XKeysymToKeycode(display, vk == VK_DELETE ? XK_Delete : vk);
    XTestFakeKeyEvent(display, code, !(flags & KEYEVENTF_KEYUP), CurrentTime);
    XFlush(display);
}
