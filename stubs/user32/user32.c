/* Stand-in for Windows' user32.dll and kernel32.dll, for the functions GalroFen declares.
   Mono maps "user32" and "kernel32" to this library through the dllmap entries of App.config.
   There is no Windows desktop here, so each call keeps the state that Windows would keep
   (cursor display counter, NumLock toggle, execution state) and answers from it; SetCursorPos
   moves the pointer of the X display ($DISPLAY, with Xlib); what only a Windows window could do
   (scrolling, locking redraw) is accepted and ignored.
   The volume commands of WM_APPCOMMAND go to the audio device stand-in (stubs/NAudio). */
#include <stdint.h>
#include <X11/Xlib.h>

static int cursor_count = 0;          /* the cursor shows while this is 0 or more */
static int numlock_on = 1;
static uint32_t execution_state = 0x80000000u; /* ES_CONTINUOUS */

int ShowCursor(int show) { return show ? ++cursor_count : --cursor_count; }

/* Low bit: the toggle state; only NumLock (0x90) is tracked. */
short GetKeyState(int vk) { return (short)(vk == 0x90 ? numlock_on : 0); }

short GetAsyncKeyState(int vk) { (void)vk; return 0; }

/* A key press (flags without KEYEVENTF_KEYUP = 2) of NumLock flips its toggle. */
void keybd_event(uint8_t vk, uint8_t scan, uint32_t flags, uintptr_t extra)
{
    (void)scan; (void)extra;
    if (vk == 0x90 && !(flags & 2)) numlock_on = !numlock_on;
}

/* The pointer goes to x, y of the screen, as Windows moves it on its desktop. */
int SetCursorPos(int x, int y)
{
    static Display *display = 0;
    if (!display) display = XOpenDisplay(0);
    XWarpPointer(display, None, DefaultRootWindow(display), 0, 0, 0, 0, x, y);
    XFlush(display);
    return 1;
}

void mouse_event(uint32_t flags, uint32_t dx, uint32_t dy, uint32_t buttons, uintptr_t extra)
{
    (void)flags; (void)dx; (void)dy; (void)buttons; (void)extra;
}

int LockWindowUpdate(void *hwnd) { (void)hwnd; return 1; }
int HideCaret(int hwnd) { (void)hwnd; return 1; }
/* Windows hands WM_APPCOMMAND (0x319) on to the system, which acts on the command in the high
   word of lParam (8 mute, 9 volume down, 10 volume up) at its audio device. Here that device is
   the NAudio stand-in, which gives its handler when the program first opens it. */
static void (*app_command)(int) = 0;
void SetAppCommandHandler(void (*handler)(int)) { app_command = handler; }

void *SendMessageW(void *hwnd, int msg, void *wparam, void *lparam)
{
    (void)hwnd; (void)wparam;
    if (msg == 0x319 && app_command) app_command((int)(((intptr_t)lparam >> 16) & 0x0fff));
    return 0;
}
int SendMessageA(void *hwnd, int msg, int wparam, int lparam) { (void)hwnd; (void)msg; (void)wparam; (void)lparam; return 0; }

/* kernel32: keeps the flags set with ES_CONTINUOUS and returns the previous state. */
uint32_t SetThreadExecutionState(uint32_t flags)
{
    uint32_t previous = execution_state;
    if (flags & 0x80000000u) execution_state = flags;
    return previous;
}
