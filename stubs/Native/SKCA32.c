/* Stand-in for SKCA32.DLL, the licence vendor's online activation library (016 calls SK_ProcEZTrig1
   and SK_GetErrorStr). There is no licence server to reach here, so activation always fails with
   the library's "cannot connect to server" error; no key or licence change is ever made. */
#include <stdio.h>

#define SWKERR_WINSOCK_CANNOT_CONNECT_TO_SERVER 4

int SK_ProcEZTrig1(int hwnd, const char *file, const char *password, int flags, int *errorcode)
{
    (void)hwnd; (void)file; (void)password; (void)flags;
    if (errorcode) *errorcode = SWKERR_WINSOCK_CANNOT_CONNECT_TO_SERVER;
    return SWKERR_WINSOCK_CANNOT_CONNECT_TO_SERVER;
}

void SK_GetErrorStr(int number, char *buffer)
{
    if (buffer) snprintf(buffer, 50, number == SWKERR_WINSOCK_CANNOT_CONNECT_TO_SERVER ?
                         "Cannot connect to the server" : "Error %d", number);
}
