/* Stand-in for the Windows library mpr.dll (network connections): WNetConnectionDialog, which 009
   opens to map a network drive. There is no network browser here, so it reports no network
   (ERROR_NO_NETWORK), as Windows does when no network is present; drives are mapped with the
   "net use" stand-in instead. */
#define ERROR_NO_NETWORK 1222

int WNetConnectionDialog(int hwnd, int type) { (void)hwnd; (void)type; return ERROR_NO_NETWORK; }
