/* Stand-in for the Windows library user32.dll, which Mono on Linux does not have: only the
   functions the suite's jobs reach. There are no native window handles or device contexts here,
   so a device context is a plain non-zero token. */
#include <stdint.h>

intptr_t GetDC(intptr_t hwnd) { (void)hwnd; return 1; }
int ReleaseDC(intptr_t hwnd, intptr_t hdc) { (void)hwnd; return hdc != 0; }
