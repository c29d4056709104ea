/* Stand-in for the Windows library version.dll (file version resources), as 018 calls it. Files here
   carry no Windows version resource, so the size is 0 and the queries fail, as Windows answers for a
   file without one. */
#include <stdint.h>

int GetFileVersionInfoSizeA(const char *file, int *handle) { (void)file; if (handle) *handle = 0; return 0; }
int GetFileVersionInfoA(const char *file, int handle, int len, void *data) { (void)file; (void)handle; (void)len; (void)data; return 0; }
int VerQueryValueA(const void *block, const char *sub, void **buffer, uint32_t *len) { (void)block; (void)sub; if (buffer) *buffer = 0; if (len) *len = 0; return 0; }
