/* Stand-in for the Windows library virtdisk.dll (virtual disk service), for the VHD attach and detach
   calls of 009: a fixed VHD file is attached as one more disk of the EzImage stand-in (it is linked
   into the EZIMAGE_DISKS folder by libEzImage.so), its physical path is "\\.\PhysicalDriveN", and
   detaching removes it again. Strings are UTF-16 as in the Windows API. */
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_INSUFFICIENT_BUFFER 122
#define ERROR_VIRTDISK_NOT_VIRTUAL_DISK 0xC03A0015u
#define MAXOPEN 16

static struct { char path[1024]; int disk; } open_disks[MAXOPEN];

static void *ezimage(const char *name)
{
    static void *lib;
    if (!lib) lib = dlopen("libEzImage.so", RTLD_NOW);
    return lib ? dlsym(lib, name) : NULL;
}

static int slot(intptr_t h) { return h >= 1 && h <= MAXOPEN && open_disks[h - 1].path[0] ? (int)h - 1 : -1; }

uint32_t OpenVirtualDisk(void *type, const uint16_t *path, int mask, int flags, void *params, intptr_t *handle)
{
    (void)type; (void)mask; (void)flags; (void)params;
    char p[1024];
    int n = 0;
    while (path && path[n] && n < 1023) { p[n] = path[n] == '\\' ? '/' : (char)path[n]; n++; }
    p[n] = 0;
    if (!n || access(p, R_OK)) return ERROR_FILE_NOT_FOUND;
    for (int i = 0; i < MAXOPEN; i++)
        if (!open_disks[i].path[0]) {
            snprintf(open_disks[i].path, sizeof open_disks[i].path, "%s", p);
            open_disks[i].disk = -1;
            *handle = i + 1;
            return 0;
        }
    return ERROR_INVALID_HANDLE;
}

uint32_t AttachVirtualDisk(intptr_t h, void *sd, int flags, int pflags, void *params, void *overlapped)
{
    (void)sd; (void)flags; (void)pflags; (void)params; (void)overlapped;
    int s = slot(h);
    int (*attach)(const char *) = (int (*)(const char *))ezimage("EzImageAttachVhd");
    if (s < 0 || !attach) return ERROR_INVALID_HANDLE;
    open_disks[s].disk = attach(open_disks[s].path);
    return open_disks[s].disk < 0 ? ERROR_VIRTDISK_NOT_VIRTUAL_DISK : 0;
}

uint32_t GetVirtualDiskPhysicalPath(intptr_t h, uint32_t *size, uint16_t *path)
{
    int s = slot(h);
    char p[64];
    if (s < 0 || open_disks[s].disk < 0) return ERROR_INVALID_HANDLE;
    int n = snprintf(p, sizeof p, "\\\\.\\PhysicalDrive%d", open_disks[s].disk);
    if (*size < (uint32_t)(n + 1) * 2) { *size = (n + 1) * 2; return ERROR_INSUFFICIENT_BUFFER; }
    for (int i = 0; i <= n; i++) path[i] = (uint8_t)p[i];
    return 0;
}

uint32_t DetachVirtualDisk(intptr_t h, int flags, int pflags)
{
    (void)flags; (void)pflags;
    int s = slot(h);
    int (*detach)(int) = (int (*)(int))ezimage("EzImageDetachDisk");
    if (s < 0 || open_disks[s].disk < 0 || !detach) return ERROR_INVALID_HANDLE;
    int rc = detach(open_disks[s].disk);
    open_disks[s].disk = -1;
    open_disks[s].path[0] = 0;
    return rc ? ERROR_INVALID_HANDLE : 0;
}
