/* Plain stand-in for the product's own imaging engine EzImage.dll (a Windows driver and its
   library), which cannot run here: only the functions the suite's jobs reach. No engine component
   is installed, so asking for their versions fails (1 = FAILURE) and callers report none. */

int GetEzImageComponentsVerstion(void *versions) { (void)versions; return 1; }
