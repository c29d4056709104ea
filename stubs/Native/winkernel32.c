/* Stand-in for the Windows library kernel32.dll: only the functions the suite's jobs reach. Built as
   libwinkernel32.so and mapped per assembly (a part's .dll.config), so Mono's own kernel32 use is
   untouched. There is no WOW64 here; processes are the machine's; a volume mount point "X:\" names a
   lettered partition of the EzImage stand-in's disks (EZIMAGE_DISKS), and it gets the same volume
   name as the EzImage stand-in's device layout reports. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <dirent.h>
#include <signal.h>
#include <sys/stat.h>
#include <sys/statvfs.h>
#include <unistd.h>

#define STILL_ACTIVE 259

int Wow64DisableWow64FsRedirection(int64_t *old) { if (old) *old = 0; return 0; }
int Wow64RevertWow64FsRedirection(int64_t old) { (void)old; return 0; }
int IsWow64Process(intptr_t process, int *wow64) { (void)process; if (wow64) *wow64 = 0; return 1; }
intptr_t GetCurrentProcess(void) { return -1; }
int GetLastError(void) { return 0; }

/* A process handle is its id; its exit code is unknown once it is gone, so 0. */
intptr_t OpenProcess(int access, int inherit, int pid) { (void)access; (void)inherit; return kill(pid, 0) == 0 ? pid : 0; }
static int running(intptr_t h)
{
    char p[64], s[256];
    snprintf(p, sizeof p, "/proc/%ld/stat", (long)h);
    FILE *f = fopen(p, "r");
    if (!f) return 0;
    char state = 0;
    if (fgets(s, sizeof s, f)) { char *r = strrchr(s, ')'); if (r && r[1]) state = r[2]; }
    fclose(f);
    return state && state != 'Z';
}
int GetExitCodeProcess(intptr_t h, int *code) { if (!code || h <= 0) return 0; *code = running(h) ? STILL_ACTIVE : 0; return 1; }
int TerminateProcess(intptr_t h, int code) { (void)code; return h > 0 && kill((pid_t)h, SIGTERM) == 0; }
int CloseHandle(intptr_t h) { (void)h; return 1; }

/* Free space of the folder a path names. */
int GetDiskFreeSpaceA(const char *root, uint32_t *spc, uint32_t *bps, uint32_t *freec, uint32_t *total)
{
    struct statvfs v;
    if (statvfs(root && *root ? root : ".", &v)) return 0;
    uint64_t cl = 4096;
    if (spc) *spc = (uint32_t)(cl / 512);
    if (bps) *bps = 512;
    if (freec) *freec = (uint32_t)((uint64_t)v.f_bavail * v.f_frsize / cl);
    if (total) *total = (uint32_t)((uint64_t)v.f_blocks * v.f_frsize / cl);
    return 1;
}

/* Volume name of a drive letter given to a partition of an image disk: "\\?\Volume{SIG-SLOT-...}\". */
int GetVolumeNameForVolumeMountPointA(const char *mount, char *name, int len)
{
    const char *dir = getenv("EZIMAGE_DISKS");
    if (!dir || !mount || !mount[0] || mount[1] != ':' || !name) return 0;
    DIR *d = opendir(dir);
    if (!d) return 0;
    struct dirent *e;
    int found = 0;
    while (!found && (e = readdir(d))) {
        size_t l = strlen(e->d_name);
        if (l < 9 || strcasecmp(e->d_name + l - 9, ".img.info")) continue;
        char p[1024], line[256];
        snprintf(p, sizeof p, "%s/%s", dir, e->d_name);
        FILE *f = fopen(p, "r");
        if (!f) continue;
        int slot = 0;
        while (fgets(line, sizeof line, f))
            if (strncmp(line, "letter", 6) == 0 && line[7] == '=' && (line[8] & ~0x20) == (mount[0] & ~0x20)) slot = line[6] - '0';
        fclose(f);
        if (!slot) continue;
        p[strlen(p) - 5] = 0;   /* the image file */
        unsigned char mbr[512];
        FILE *img = fopen(p, "rb");
        if (!img) continue;
        size_t got = fread(mbr, 1, 512, img);
        fclose(img);
        if (got < 512) continue;
        uint32_t sig = mbr[440] | mbr[441] << 8 | mbr[442] << 16 | (uint32_t)mbr[443] << 24;
        snprintf(name, len, "\\\\?\\Volume{%08X-%04X-0000-0000-000000000000}\\", sig, slot);
        found = 1;
    }
    closedir(d);
    return found;
}
