/* Stand-in for the Windows library gdi32.dll, which Mono on Linux does not have: only the
   functions the suite's jobs reach. The screen is the standard 96 dots per inch. */
#define LOGPIXELSX 88
#define LOGPIXELSY 90
#include <stdint.h>

int GetDeviceCaps(intptr_t hdc, int index)
{
    if (hdc == 0) return 0;
    return (index == LOGPIXELSX || index == LOGPIXELSY) ? 96 : 0;
}
