/* Stand-in for the Windows library shell32.dll: SHGetFileInfo, which 009 and 018 call for a file's
   icon and type name. There is no shell icon here, so it finds nothing and returns 0, as Windows does
   when it has no information for the path. */
#include <stdint.h>

intptr_t SHGetFileInfo(const char *path, uint32_t attributes, void *info, uint32_t size, uint32_t flags)
{
    (void)path; (void)attributes; (void)info; (void)size; (void)flags;
    return 0;
}
