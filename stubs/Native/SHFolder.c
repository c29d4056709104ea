/* Stand-in for the Windows library shfolder.dll: SHGetFolderPathA, as 018 calls it, maps the
   special folders to this machine's folders the way Mono's Environment.GetFolderPath does. */
#include <stdio.h>
#include <stdlib.h>

#define S_OK 0
#define E_INVALIDARG 0x80070057

int SHGetFolderPathA(void *hwnd, int folder, void *token, int flags, char *path)
{
    (void)hwnd; (void)token; (void)flags;
    const char *home = getenv("HOME") ? getenv("HOME") : "/";
    const char *sub;
    switch (folder & 0xFF) {
    case 0x05: sub = ""; break;                 /* CSIDL_PERSONAL */
    case 0x10: sub = "/Desktop"; break;         /* CSIDL_DESKTOPDIRECTORY */
    case 0x1A: sub = "/.config"; break;         /* CSIDL_APPDATA */
    case 0x1C: sub = "/.local/share"; break;    /* CSIDL_LOCAL_APPDATA */
    case 0x23: snprintf(path, 260, "/usr/share"); return S_OK;   /* CSIDL_COMMON_APPDATA */
    default: return (int)E_INVALIDARG;
    }
    snprintf(path, 260, "%s%s", home, sub);
    return S_OK;
}
