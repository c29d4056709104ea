/* Stand-in for the product's own EzDupliwin.dll: only SystemReboot, which the code calls to restart
   the machine. The machine is not restarted here; the request is recorded on standard error. */
#include <stdio.h>

int SystemReboot(int timeout, int askUser, int reboot)
{
    fprintf(stderr, "EzDupliwin: SystemReboot requested (timeout %d, ask user %d, reboot %d); not restarting\n",
            timeout, askUser & 0xFF, reboot & 0xFF);
    return 0;
}
