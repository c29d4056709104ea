/* Stand-in for the Windows library user32.dll, which Mono on Linux does not have: only the
   functions the suite's jobs reach. There are no native window handles or device contexts here,
   so a device context is a plain non-zero token. */
#include <stdint.h>

intptr_t GetDC(intptr_t hwnd) { (void)hwnd; return 1; }
int ReleaseDC(intptr_t hwnd, intptr_t hdc) { (void)hwnd; return hdc != 0; }

/* No other program's window exists here: FindWindow finds none, and a message sent to a window
   goes nowhere and returns 0. */
intptr_t FindWindow(const void *cls, const char *name) { (void)cls; (void)name; return 0; }
intptr_t SendMessage(intptr_t hwnd, unsigned msg, intptr_t wparam, intptr_t lparam) { (void)hwnd; (void)msg; (void)wparam; (void)lparam; return 0; }

/* Bringing a window forward is left to the toolkit here: the request is taken for any window
   handle and refused (0) for none. */
int SetForegroundWindow(intptr_t hwnd) { return hwnd != 0; }
