/* Stand-in for the product's own imaging engine EzImage.dll (a Windows disk filter driver and its
   front-end library), which cannot run here. It is a plain device stand-in, not an engine:
   - Disks are image files "*.img" in the folder named by the environment variable EZIMAGE_DISKS,
     sorted by name; disk N is the N-th file. A disk's size is its file's length, its sectors are
     the file's bytes, and its partitions are the MBR entries in the file's first sector.
   - A disk's device path is "\\?\ezimage#<file name>"; "\\.\PhysicalDriveN" names disk N too.
   - Drive letters given to partitions (by DLEdit or the diskpart stand-in) are kept in
     "<image>.info" as "letterN=X" (N = MBR slot 1-4), beside optional "vendor=", "product=",
     "serial=", "bus=", "removable=" lines. A lettered partition's files are the folder "X:" in the
     disk folder (Mono reads "X:\name" as the relative path "X:/name").
   - A disk with a file "<image>.dock" sits in a DD4/DD5 dock: that file holds the dock state
     (present, keylock, power, security, password, firmware) that the dock commands read and
     change (security: bit 0 supported, bit 1 a password is set; password: its bytes in hex). An
     ejected drive (present=0) is not enumerated, nor is a disk that the devcon
     stand-in removed or disabled ("removed=1", "disabled=1" in its .info).
   Only the entry points the suite's callers declare and its jobs reach are here. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <dirent.h>
#include <sys/stat.h>
#include <unistd.h>
#include <errno.h>

#define SUCCESS 0
#define FAILURE 1
#define SECTOR 512
#define MAXDISKS 32
#define SLOT 260

typedef void (*progress3_cb)(uint8_t percent, uint8_t phase, uint8_t value);
typedef void (*dd4_cb)(int32_t progress, uint8_t phase);

/* ---------- disks folder ---------- */

static const char *disks_dir(void)
{
    const char *d = getenv("EZIMAGE_DISKS");
    return (d && *d) ? d : NULL;
}

static int cmpstr(const void *a, const void *b) { return strcmp(*(char *const *)a, *(char *const *)b); }

/* Names of the image files, sorted; returns the count. */
static int list_images(char names[MAXDISKS][256])
{
    const char *dir = disks_dir();
    if (!dir) return 0;
    DIR *d = opendir(dir);
    if (!d) return 0;
    char *found[MAXDISKS];
    int n = 0;
    struct dirent *e;
    while ((e = readdir(d)) && n < MAXDISKS) {
        size_t l = strlen(e->d_name);
        if (l > 4 && strcasecmp(e->d_name + l - 4, ".img") == 0) found[n++] = strdup(e->d_name);
    }
    closedir(d);
    qsort(found, n, sizeof(char *), cmpstr);
    for (int i = 0; i < n; i++) { snprintf(names[i], 256, "%s", found[i]); free(found[i]); }
    return n;
}

static void image_path(const char *name, char *out, size_t len) { snprintf(out, len, "%s/%s", disks_dir(), name); }

/* A Windows path as MONO_IOMAP reads it: backslashes are separators, "X:\name" is "X:/name" in the working directory. */
static const char *unix_path(const char *win, char *out, size_t len)
{
    snprintf(out, len, "%s", win);
    for (char *p = out; *p; p++) if (*p == '\\') *p = '/';
    return out;
}

/* Disk index of a device path, or -1. */
static int resolve(const char *dev)
{
    char names[MAXDISKS][256];
    int n = list_images(names);
    if (!dev || !*dev) return -1;
    const char *p = strrchr(dev, '#');
    if (!p) p = strrchr(dev, '\\');
    if (!p) p = strrchr(dev, '/');
    p = p ? p + 1 : dev;
    if (strncasecmp(p, "PhysicalDrive", 13) == 0) {
        int i = atoi(p + 13);
        return i < n ? i : -1;
    }
    for (int i = 0; i < n; i++) if (strcasecmp(names[i], p) == 0) return i;
    return -1;
}

static int disk_file(int index, char *out, size_t len)
{
    char names[MAXDISKS][256];
    int n = list_images(names);
    if (index < 0 || index >= n) return -1;
    image_path(names[index], out, len);
    return 0;
}

static uint64_t disk_size(int index)
{
    char f[1024];
    struct stat st;
    if (disk_file(index, f, sizeof f) || stat(f, &st)) return 0;
    return (uint64_t)st.st_size;
}

static void device_path(int index, char *out, size_t len)
{
    char names[MAXDISKS][256];
    list_images(names);
    snprintf(out, len, "\\\\?\\ezimage#%s", names[index]);
}

static int rw_file(const char *file, uint64_t off, void *buf, uint32_t size, int write)
{
    FILE *f = fopen(file, write ? "r+b" : "rb");
    if (!f) return errno == EACCES || errno == EBUSY ? 5 : FAILURE;
    int rc = SUCCESS;
    if (fseeko(f, (off_t)off, SEEK_SET)) rc = FAILURE;
    else if (write) { if (fwrite(buf, 1, size, f) != size) rc = FAILURE; }
    else {
        size_t got = fread(buf, 1, size, f);
        if (got < size) { memset((char *)buf + got, 0, size - got); if (got == 0) rc = 38; }
    }
    fclose(f);
    return rc;
}

static int rw_disk(int index, uint64_t off, void *buf, uint32_t size, int write)
{
    char f[1024];
    if (disk_file(index, f, sizeof f)) return FAILURE;
    if (off + size > disk_size(index)) return FAILURE;
    return rw_file(f, off, buf, size, write);
}

/* ---------- key=value side files ---------- */

static void side_path(int index, const char *ext, char *out, size_t len)
{
    char f[1024];
    disk_file(index, f, sizeof f);
    snprintf(out, len, "%s.%s", f, ext);
}

static int side_exists(int index, const char *ext)
{
    char p[1100];
    side_path(index, ext, p, sizeof p);
    return access(p, F_OK) == 0;
}

static int kv_get(int index, const char *ext, const char *key, char *val, size_t len)
{
    char p[1100], line[512];
    size_t kl = strlen(key);
    side_path(index, ext, p, sizeof p);
    FILE *f = fopen(p, "r");
    if (!f) return 0;
    int found = 0;
    while (fgets(line, sizeof line, f)) {
        if (strncmp(line, key, kl) == 0 && line[kl] == '=') {
            line[strcspn(line, "\r\n")] = 0;
            snprintf(val, len, "%s", line + kl + 1);
            found = 1;
        }
    }
    fclose(f);
    return found;
}

static long kv_int(int index, const char *ext, const char *key, long dflt)
{
    char v[64];
    return kv_get(index, ext, key, v, sizeof v) ? strtol(v, NULL, 0) : dflt;
}

static void kv_set(int index, const char *ext, const char *key, const char *val)
{
    char p[1100], tmp[1110], line[512];
    size_t kl = strlen(key);
    side_path(index, ext, p, sizeof p);
    snprintf(tmp, sizeof tmp, "%s.new", p);
    FILE *in = fopen(p, "r"), *out = fopen(tmp, "w");
    if (!out) { if (in) fclose(in); return; }
    if (in) {
        while (fgets(line, sizeof line, in))
            if (!(strncmp(line, key, kl) == 0 && line[kl] == '=')) fputs(line, out);
        fclose(in);
    }
    if (val) fprintf(out, "%s=%s\n", key, val);
    fclose(out);
    rename(tmp, p);
}

static void kv_setint(int index, const char *ext, const char *key, long v)
{
    char s[32];
    snprintf(s, sizeof s, "%ld", v);
    kv_set(index, ext, key, s);
}

/* ---------- MBR ---------- */

typedef struct { uint8_t boot, type; uint32_t start, count; int slot; } part_t;

static uint32_t le32(const uint8_t *p) { return p[0] | p[1] << 8 | p[2] << 16 | (uint32_t)p[3] << 24; }
static void put32(uint8_t *p, uint32_t v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }
static void put64(uint8_t *p, uint64_t v) { for (int i = 0; i < 8; i++) p[i] = (uint8_t)(v >> (8 * i)); }
static uint64_t get64(const uint8_t *p) { uint64_t v = 0; for (int i = 7; i >= 0; i--) v = v << 8 | p[i]; return v; }

static int read_mbr(int index, uint8_t mbr[SECTOR])
{
    if (rw_disk(index, 0, mbr, SECTOR, 0)) return FAILURE;
    return (mbr[510] == 0x55 && mbr[511] == 0xAA) ? SUCCESS : FAILURE;
}

/* Used partitions in disk order. */
static int partitions(int index, part_t p[4])
{
    uint8_t mbr[SECTOR];
    int n = 0;
    if (read_mbr(index, mbr)) return 0;
    for (int i = 0; i < 4; i++) {
        const uint8_t *e = mbr + 446 + 16 * i;
        if (e[4] == 0 || le32(e + 12) == 0) continue;
        p[n].boot = e[0]; p[n].type = e[4]; p[n].start = le32(e + 8); p[n].count = le32(e + 12); p[n].slot = i + 1;
        n++;
    }
    for (int i = 1; i < n; i++)
        for (int j = i; j > 0 && p[j].start < p[j - 1].start; j--) { part_t t = p[j]; p[j] = p[j - 1]; p[j - 1] = t; }
    return n;
}

static uint32_t disk_signature(int index)
{
    uint8_t mbr[SECTOR];
    return rw_disk(index, 0, mbr, SECTOR, 0) ? 0 : le32(mbr + 440);
}

static char part_letter(int index, int slot)
{
    char k[16], v[8];
    snprintf(k, sizeof k, "letter%d", slot);
    return kv_get(index, "info", k, v, sizeof v) ? v[0] : 0;
}

/* ---------- version, helpers ---------- */

/* EzImageVersions (Pack 1): Units, Size, then {Status, char[11]} per unit for Dll, Sys, Snap, Mount, Spy;
   Status 0xA5 marks an installed one. This stand-in is the library and the disk driver (Dll, Sys); it
   fills three units (Snap not installed): 008 and 009 pass a 51-byte buffer, which five would overrun. */
int GetEzImageComponentsVerstion(uint8_t *v)
{
    static const char *ver = "5.0.0.1";
    if (!v) return FAILURE;
    memset(v, 0, 1 + 4 + 3 * 12);
    v[0] = 3;
    put32(v + 1, 1 + 4 + 3 * 12);
    for (int i = 0; i < 2; i++) { v[5 + 12 * i] = 0xA5; strncpy((char *)v + 6 + 12 * i, ver, 10); }
    return SUCCESS;
}

uint32_t ConvertToLong(uint8_t b0, uint8_t b1, uint8_t b2, uint8_t b3)
{
    return b0 | b1 << 8 | b2 << 16 | (uint32_t)b3 << 24;
}

uint64_t ConvertToULongLong(uint8_t b0, uint8_t b1, uint8_t b2, uint8_t b3, uint8_t b4, uint8_t b5, uint8_t b6, uint8_t b7)
{
    return ConvertToLong(b0, b1, b2, b3) | (uint64_t)ConvertToLong(b4, b5, b6, b7) << 32;
}

int CopyBuffer(uint8_t *dst, const uint8_t *src, int len) { memmove(dst, src, len); return SUCCESS; }
int CopyUlongBufferToByteBuffer(const uint32_t *u, uint8_t *b, uint32_t size) { memcpy(b, u, size); return SUCCESS; }
int CopyByteBufferToULongBuffer(const uint8_t *b, uint32_t *u, uint32_t size) { memcpy(u, b, size); return SUCCESS; }

/* Nothing is logged by the engine here, handles are not kept open, EzWatch and EzSpy are not installed. */
int SetLogFilePath(const char *p) { (void)p; return SUCCESS; }
int SetLoggingOptions(uint8_t d, uint8_t e) { (void)d; (void)e; return SUCCESS; }
int CloseAllHandles(void) { return SUCCESS; }
int CloseAllSignaturesHandles(void) { return SUCCESS; }
int RegisterBackupModeWithEzWatch(int mode) { (void)mode; return FAILURE; }
int EzSpySendCommand(int cmd, const char *path) { (void)cmd; (void)path; return FAILURE; }

/* ---------- device enumeration and device record ---------- */

/* Device record (GetDeviceDetialInformation, GetDeviceInformation): offsets by SysDeviceInfoMember. */
enum { M_DiskNumber, M_Removable, M_InterfaceType, M_VendorId, M_ProductId, M_SerialNo, M_DriveLetter,
       M_TotalPartitions, M_PartitionStyle, M_DiskSignature, M_DeviceGuid, M_BytesPerSector,
       M_CylinderBoundary, M_IsSystemDisk, M_BootableDisk, M_DD4Device, M_PortId, M_48Bit, M_HPA,
       M_MaxNativeAddress, M_COUNT };
static const int member_offset[M_COUNT] = {
    0x00, 0x01, 0x03, 0x10, 0x30, 0x70, 0x04, 0x05, 0x06, 0x08, 0x100, 0x0C,
    0x0E0, 0x0E4, 0x0E5, 0x0E6, 0x0E8, 0x0EC, 0x0ED, 0x0F0 };
#define PART_TABLE 0x200   /* 4 entries of 16 bytes: boot, type, pad[2], start u32, count u32, pad[4] */
#define RECORD_LEN 0x300

int GetDeviceDetailMemberOffset(int member) { return member >= 0 && member < M_COUNT ? member_offset[member] : 0; }
/* GetDeviceMemberOffset names the members of the older record that GetDeviceInformation fills, in
   its own order (DeviceInfo of 004, 008 and 009), and reports each one 4 bytes beyond its place
   in the caller's buffer (the callers take 4 off). Here they sit in the same record as above. */
enum { D_DeviceType, D_BusType, D_MediaType, D_BootSector, D_Removable, D_ZBackup, D_TotalPartitions,
       D_Handle, D_PartitionID, D_ProductID, D_VendorID, D_SerialID, D_ProductRevision, D_Capacities,
       D_ValidBootSector, D_Partition1, D_Partition2, D_Partition3, D_Partition4, D_SystemDisk,
       D_DD4Device, D_PortNumber, D_PathId, D_OsIndex, D_Guid, D_FirstDriveLetter,
       D_TotalValidPartitions, D_HPA, D_LbaSupport, D_MaxNativeAddress, D_BytesPerSector, D_COUNT };
static const int device_member[D_COUNT] = {
    0x0EE, 0x03, 0x0EF, 0x0E5, 0x01, 0x0E6, 0x05, 0x0F8, 0x08, 0x30, 0x10, 0x70, 0x0B0, 0x0F0,
    0x0E5, 0x200, 0x210, 0x220, 0x230, 0x0E4, 0x0E6, 0x0E8, 0x0F8, 0x02, 0x100, 0x04,
    0x05, 0x0ED, 0x0EC, 0x0F0, 0x0C };
int GetDeviceMemberOffset(int member) { return member >= 0 && member < D_COUNT ? device_member[member] + 4 : 0; }

static void fill_record(int index, uint8_t *b)
{
    char v[200];
    part_t p[4];
    int n = partitions(index, p);
    memset(b, 0, RECORD_LEN);
    b[member_offset[M_DiskNumber]] = (uint8_t)index;
    b[2] = (uint8_t)index;   /* OS index */
    b[member_offset[M_Removable]] = (uint8_t)kv_int(index, "info", "removable", 0);
    b[member_offset[M_InterfaceType]] = (uint8_t)kv_int(index, "info", "bus", 11); /* 11 = SATA */
    snprintf((char *)b + member_offset[M_VendorId], 32, "%s", kv_get(index, "info", "vendor", v, sizeof v) ? v : "EzImage");
    snprintf((char *)b + member_offset[M_ProductId], 64, "%s", kv_get(index, "info", "product", v, sizeof v) ? v : "Image Disk");
    if (!kv_get(index, "info", "serial", v, sizeof v)) snprintf(v, sizeof v, "IMG%08X", disk_signature(index));
    snprintf((char *)b + member_offset[M_SerialNo], 64, "%s", v);
    for (int i = 0; i < n; i++) if (part_letter(index, p[i].slot)) { b[member_offset[M_DriveLetter]] = part_letter(index, p[i].slot); break; }
    b[member_offset[M_TotalPartitions]] = (uint8_t)n;
    b[member_offset[M_PartitionStyle]] = n ? 0 : 2;   /* 0 MBR, 2 RAW */
    put32(b + member_offset[M_DiskSignature], disk_signature(index));
    device_path(index, (char *)b + member_offset[M_DeviceGuid], 200);
    put32(b + member_offset[M_BytesPerSector], SECTOR);
    put32(b + member_offset[M_CylinderBoundary], 63);
    for (int i = 0; i < n; i++) if (p[i].boot == 0x80) b[member_offset[M_BootableDisk]] = 1;
    b[member_offset[M_DD4Device]] = side_exists(index, "dock");
    put32(b + member_offset[M_PortId], (uint32_t)index);
    b[member_offset[M_48Bit]] = 1;
    b[member_offset[M_HPA]] = kv_int(index, "info", "hpa", 0) > 0;
    put64(b + member_offset[M_MaxNativeAddress], disk_size(index) / SECTOR);
    for (int i = 0; i < n; i++) {
        uint8_t *e = b + PART_TABLE + 16 * i;
        e[0] = p[i].boot; e[1] = p[i].type; put32(e + 4, p[i].start); put32(e + 8, p[i].count);
    }
}

/* A disk is on the system unless its dock holds no drive, or devcon removed or disabled it. */
static int present(int index)
{
    if (kv_int(index, "info", "removed", 0) || kv_int(index, "info", "disabled", 0)) return 0;
    return !side_exists(index, "dock") || kv_int(index, "dock", "present", 1);
}

/* Device paths in 260-byte slots. A call with too small a buffer only reports the size needed. */
int GetStorageDevicesGuids(uint8_t *buf, int64_t *count, uint64_t bufsize, uint64_t *needed)
{
    char names[MAXDISKS][256];
    int n = list_images(names), k = 0, idx[MAXDISKS];
    for (int i = 0; i < n; i++) if (present(i)) idx[k++] = i;
    if (count) *count = k;
    if (needed) *needed = (uint64_t)k * SLOT;
    if (bufsize < (uint64_t)k * SLOT || !buf) return FAILURE;
    memset(buf, 0, (size_t)k * SLOT);
    for (int i = 0; i < k; i++) device_path(idx[i], (char *)buf + i * SLOT, SLOT);
    return SUCCESS;
}

int GetDeviceDetialInformation(const char *dev, uint8_t *buf)
{
    int i = resolve(dev);
    if (i < 0 || !buf) return FAILURE;
    fill_record(i, buf);
    return SUCCESS;
}

int SetStorageDevicesData(void)
{
    char names[MAXDISKS][256];
    return list_images(names);
}
int GetStorageDevicesInfoLength(int device) { (void)device; return RECORD_LEN; }
int GetDeviceInformation(int device, uint8_t *buf)
{
    if (disk_size(device) == 0 || !buf) return FAILURE;
    fill_record(device, buf);
    return SUCCESS;
}
int GetDeviceGuid(uint8_t device, uint8_t *mem)
{
    if (disk_size(device) == 0) return FAILURE;
    char v[200];
    snprintf(v, sizeof v, "{%08X-0000-0000-0000-%012X}", disk_signature(device), device);
    strcpy((char *)mem, v);
    return SUCCESS;
}
int GetDevicePath(uint8_t device, uint8_t *mem)
{
    if (disk_size(device) == 0) return FAILURE;
    device_path(device, (char *)mem, SLOT);
    return SUCCESS;
}
/* Device instance ID as devcon names it (StringBuilder of 257 characters). */
int GetDiskDriveDeviceID(int index, char *id)
{
    char names[MAXDISKS][256];
    if (index < 0 || index >= list_images(names)) return FAILURE;
    snprintf(id, 257, "STORAGE\\EZIMAGE\\%s", names[index]);
    return SUCCESS;
}
int GetDiskDriveLetters(int index, uint8_t *drives)
{
    part_t p[4];
    int n = partitions(index, p), k = 0;
    for (int i = 0; i < n; i++) { char c = part_letter(index, p[i].slot); if (c) drives[k++] = (uint8_t)c; }
    drives[k] = 0;
    return SUCCESS;
}
uint64_t Get_DiskCapacity(const char *dev) { int i = resolve(dev); return i < 0 ? 0 : disk_size(i) / SECTOR; }
uint64_t Get_DeviceCapacity(uint8_t device) { return disk_size(device) / SECTOR; }
int Get_PartitionType(uint8_t device, uint8_t part, int *type)
{
    part_t p[4];
    int n = partitions(device, p);
    if (part >= n) return FAILURE;
    *type = p[part].type;
    return SUCCESS;
}

/* ---------- device layout ---------- */

/* Header: [0] units, [1] valid partitions, [2..3] first line, [4..5] line width.
   Line per unit (volume or unallocated space): +0 letter, +1 MBR slot, +2 system ID, +3 boot flag,
   +6 expandable, +7 movable, +8 logical; 64-bit values at +16 on (VolumeDataType order), serial at
   +56; symbolic name at +128, device name at +176, volume GUID at +216. */
#define LAY_START 16
#define LAY_WIDTH 256
#define LAY_MAXUNITS 9
#define TWIPS 5000   /* a whole disk's width: the 335-pixel layout panels of the disk maps, at 15 twips a pixel */

static int lay_value_offset(int type)
{
    switch (type) {
    case 1: return 16;  /* StartLba */
    case 2: return 24;  /* OffsetLba: the start in bytes */
    case 3: return 32;  /* LayoutWidth: twips */
    case 4: return 40;  /* Size: sectors */
    case 5: return 48;  /* Position */
    case 12: return 64; /* HiddenSectors */
    case 14: return 72; /* TotalUsedSpace: clusters */
    case 15: return 80; /* TotalFreeSpace: clusters */
    case 16: return 88; /* TotalClusters */
    case 17: return 96; /* SectorsPerCluster */
    case 18: return 104;/* BytesPerSector */
    case 8: return 56;  /* SerialNumber */
    case 9: return 128; /* SymbolinkName */
    case 10: return 176;/* DeviceName */
    case 11: return 216;/* Guid */
    default: return 112;
    }
}

static void lay_unit(uint8_t *b, int u, int index, uint64_t start, uint64_t count, const part_t *p, uint64_t total)
{
    uint8_t *l = b + LAY_START + u * LAY_WIDTH;
    char s[64];
    memset(l, 0, LAY_WIDTH);
    put64(l + 16, start);
    put64(l + 24, start * SECTOR);
    put64(l + 32, total ? count * TWIPS / total : 0);
    put64(l + 40, count);
    put64(l + 48, u);
    put64(l + 104, SECTOR);
    if (p) {
        l[0] = (uint8_t)part_letter(index, p->slot);
        l[1] = (uint8_t)p->slot;
        l[2] = p->type;
        l[3] = p->boot;
        l[7] = 1;
        put64(l + 64, p->start);
        put64(l + 72, 0);
        put64(l + 80, count / 8);
        put64(l + 88, count / 8);
        put64(l + 96, 8);
        put32(l + 56, disk_signature(index) ^ p->start);
        snprintf(s, sizeof s, "\\\\?\\ezimage#%d#%d", index, p->slot);
        strcpy((char *)l + 128, s);
        snprintf(s, sizeof s, "\\Device\\HarddiskVolume%d_%d", index, p->slot);
        strcpy((char *)l + 176, s);
        snprintf(s, sizeof s, "\\\\?\\Volume{%08X-%04X-0000-0000-000000000000}\\", disk_signature(index), p->slot);
        strcpy((char *)l + 216, s);
    } else {
        l[2] = 0x20;   /* Unallocated */
    }
}

static int build_layout(int index, uint8_t *b)
{
    part_t p[4];
    int n = partitions(index, p), u = 0;
    uint64_t total = disk_size(index) / SECTOR, at = 63, hpa = (uint64_t)kv_int(index, "info", "hpa", 0);
    if (total == 0) return FAILURE;
    if (hpa == 0 || hpa >= total) hpa = total;   /* sectors from "hpa=" on are the host protected area */
    memset(b, 0, LAY_START + LAY_MAXUNITS * LAY_WIDTH);
    if (n && p[0].start < at) at = p[0].start;
    for (int i = 0; i < n; i++) {
        if (p[i].start > at + 2048) lay_unit(b, u++, index, at, p[i].start - at, NULL, total);
        lay_unit(b, u++, index, p[i].start, p[i].count, &p[i], total);
        at = (uint64_t)p[i].start + p[i].count;
    }
    if (hpa > at + 2048) lay_unit(b, u++, index, at, hpa - at, NULL, total);
    if (hpa < total) { lay_unit(b, u, index, hpa, total - hpa, NULL, total); b[LAY_START + u++ * LAY_WIDTH + 2] = 0x21; }
    for (int k = 0; k < u; k++)   /* a partition can grow only into free space right after it */
        b[LAY_START + k * LAY_WIDTH + 6] = b[LAY_START + k * LAY_WIDTH + 1] && k + 1 < u && b[LAY_START + (k + 1) * LAY_WIDTH + 2] == 0x20;
    b[0] = (uint8_t)u;
    b[1] = (uint8_t)n;
    b[2] = LAY_START; b[3] = 0;
    b[4] = LAY_WIDTH & 0xFF; b[5] = LAY_WIDTH >> 8;
    return SUCCESS;
}

int SetDeviceLayOut_B(const char *dev, uint8_t *layout)
{
    int i = resolve(dev);
    return i < 0 ? FAILURE : build_layout(i, layout);
}
int GetDeviceLayOutOffset_A(uint8_t volume, int type)
{
    if (type == 13) return 1;   /* TotalValidPatitions */
    return LAY_START + volume * LAY_WIDTH + lay_value_offset(type);
}
uint64_t GetDiskVolumeData_A(const uint8_t *layout, uint8_t volume, int type)
{
    if (volume >= layout[0]) return 0;
    if (type == 0) return layout[LAY_START + volume * LAY_WIDTH + 2];
    if (type == 13) return layout[1];
    if (type == 8) return le32(layout + GetDeviceLayOutOffset_A(volume, type));
    return get64(layout + GetDeviceLayOutOffset_A(volume, type));
}
uint32_t GetVolumeSerialNumber_A(uint8_t volume, int type, const uint8_t *layout)
{
    (void)type;
    return volume < layout[0] ? le32(layout + LAY_START + volume * LAY_WIDTH + 56) : 0;
}
typedef struct { uint64_t lo, hi; } guid_t;
/* MBR disks have no GPT partition type: the empty GUID. */
guid_t GetGptPartionType_B(const uint8_t *layout, uint8_t volume) { (void)layout; (void)volume; guid_t g = {0, 0}; return g; }

/* Layout of disk N by index (008/009 DiskManager): the same record kept per call. */
static uint8_t last_layout[MAXDISKS][LAY_START + LAY_MAXUNITS * LAY_WIDTH];
int SetDeviceLayOut(uint8_t device) { return build_layout(device, last_layout[device % MAXDISKS]); }
uint64_t GetDiskVolumeData(uint8_t device, uint8_t volume, int type)
{
    build_layout(device, last_layout[device % MAXDISKS]);
    return GetDiskVolumeData_A(last_layout[device % MAXDISKS], volume, type);
}

/* ---------- volumes ---------- */

static int volume_slot(const char *vol, int *disk);

/* Volume names: "X:\" or "X:" of a lettered volume, or the symbolic name "\\?\ezimage#<disk>#<slot>" of the layout. */
static int volume_of_letter(const char *vol, int *disk, part_t *out)
{
    char names[MAXDISKS][256];
    int n = list_images(names), d = -1, slot = volume_slot(vol, &d);
    if (!vol || !vol[0]) return -1;
    char c = vol[0];
    for (int i = 0; i < n; i++) {
        part_t p[4];
        int k = partitions(i, p);
        for (int j = 0; j < k; j++)
            if (slot ? i == d && p[j].slot == slot : (part_letter(i, p[j].slot) | 0x20) == (c | 0x20)) { *disk = i; *out = p[j]; return 0; }
    }
    return -1;
}

int GeCurrentVolumeDiskSignature(const char *vol, uint32_t *sig)
{
    int d; part_t p;
    if (volume_of_letter(vol, &d, &p)) return FAILURE;
    *sig = disk_signature(d);
    return SUCCESS;
}
uint32_t GetCurrentVolumeSerialNumber(const char *vol)
{
    int d; part_t p;
    return volume_of_letter(vol, &d, &p) ? 0 : disk_signature(d) ^ p.start;
}
int IsVolumeOnCurentDiskDrive(int index, const char *vol)
{
    int d; part_t p;
    return volume_of_letter(vol, &d, &p) == 0 && d == index;
}

/* Letter commands: 0 assigns DriveLetter to the first unlettered partition of DeviceName (a disk, or one
   volume "\\Device\\HarddiskVolume<disk>_<slot>"), 1 removes it. */
int DLEdit(uint8_t command, const char *letter, const char *dev)
{
    int i = resolve(dev), only = 0;
    const char *hv = dev ? strstr(dev, "HarddiskVolume") : NULL;
    part_t p[4];
    char k[16], v[2] = {0, 0}, dir[1100];
    if (hv && sscanf(hv + 14, "%d_%d", &i, &only) != 2) i = -1;
    if (i < 0 || !letter || !letter[0]) return FAILURE;
    int n = partitions(i, p);
    v[0] = letter[0] & ~0x20;
    for (int j = 0; j < n; j++) {
        if (only && p[j].slot != only) continue;
        char c = part_letter(i, p[j].slot);
        snprintf(k, sizeof k, "letter%d", p[j].slot);
        if (command == 0 && !c) {
            kv_set(i, "info", k, v);
            snprintf(dir, sizeof dir, "%s/%c:", disks_dir(), v[0]);
            mkdir(dir, 0755);
            return SUCCESS;
        }
        if (command != 0 && (c & ~0x20) == v[0]) { kv_set(i, "info", k, NULL); return SUCCESS; }
    }
    return FAILURE;
}

/* ---------- sector and file reads and writes ---------- */

int ReadDiskData(const char *dev, uint64_t off, uint8_t *buf, uint32_t size) { int i = resolve(dev); return i < 0 ? FAILURE : rw_disk(i, off, buf, size, 0); }
int WriteDiskData(const char *dev, uint64_t off, uint8_t *buf, uint32_t size) { int i = resolve(dev); return i < 0 ? FAILURE : rw_disk(i, off, buf, size, 1); }
int ReadVolumeData(const char *vol, uint64_t off, uint8_t *buf, uint32_t size)
{
    int d; part_t p;
    if (volume_of_letter(vol, &d, &p)) return FAILURE;
    if (off + size > (uint64_t)p.count * SECTOR) return FAILURE;
    return rw_disk(d, (uint64_t)p.start * SECTOR + off, buf, size, 0);
}
int ReadFileData_A(const char *file, uint64_t off, uint8_t *buf, uint32_t size) { return rw_file(file, off, buf, size, 0); }

/* ---------- partitions ---------- */

static int write_entry(int index, int slot, uint8_t type, uint32_t start, uint32_t count)
{
    uint8_t mbr[SECTOR];
    if (rw_disk(index, 0, mbr, SECTOR, 0)) return FAILURE;
    if (!(mbr[510] == 0x55 && mbr[511] == 0xAA)) { memset(mbr, 0, SECTOR); mbr[510] = 0x55; mbr[511] = 0xAA; }
    uint8_t *e = mbr + 446 + 16 * (slot - 1);
    memset(e, 0, 16);
    if (type) { e[4] = type; put32(e + 8, start); put32(e + 12, count); e[1] = e[2] = e[3] = e[5] = e[6] = e[7] = 0xFE; }
    return rw_disk(index, 0, mbr, SECTOR, 1);
}

/* Creates a partition (offset and size in bytes) in the first free slot; type is the MBR system ID. */
static int create_partition(int index, uint64_t offset, uint64_t size, int type)
{
    uint8_t mbr[SECTOR];
    part_t p[4];
    uint64_t total = disk_size(index) / SECTOR, s = offset / SECTOR, c = size / SECTOR;
    if (total == 0) return FAILURE;
    if (s == 0) s = 2048;
    if (c == 0 || s + c > total) c = total - s;
    int n = partitions(index, p);
    for (int i = 0; i < n; i++) if (s < (uint64_t)p[i].start + p[i].count && p[i].start < s + c) return FAILURE;
    if (rw_disk(index, 0, mbr, SECTOR, 0)) return FAILURE;
    int ok = mbr[510] == 0x55 && mbr[511] == 0xAA;
    for (int slot = 1; slot <= 4; slot++)
        if (!ok || mbr[446 + 16 * (slot - 1) + 4] == 0) return write_entry(index, slot, (uint8_t)(type ? type : 7), (uint32_t)s, (uint32_t)c);
    return FAILURE;
}

/* dev is a device path (009 declares it so) or, below MAXDISKS, a disk index (008 passes a Byte). */
int EZ_CreatePartition(const char *dev, uint64_t offset, uint64_t size, int type)
{
    int i = (uintptr_t)dev < MAXDISKS ? (disk_size((int)(uintptr_t)dev) ? (int)(uintptr_t)dev : -1) : resolve(dev);
    return i < 0 ? FAILURE : create_partition(i, offset, size * SECTOR, type);   /* size in sectors */
}

/* Grows the partition with drive letter Volume by SizeToExpend MB into the free space after it. */
static int extend(int index, char letter, uint64_t mb)
{
    part_t p[4];
    int n = partitions(index, p);
    uint64_t total = disk_size(index) / SECTOR;
    for (int j = 0; j < n; j++) {
        if ((part_letter(index, p[j].slot) & ~0x20) != (letter & ~0x20)) continue;
        uint64_t limit = j + 1 < n ? p[j + 1].start : total;
        uint64_t c = p[j].count + mb * 1048576 / SECTOR;
        if (p[j].start + c > limit) return FAILURE;
        return write_entry(index, p[j].slot, p[j].type, p[j].start, (uint32_t)c);
    }
    return FAILURE;
}
int ExtendRequestedVolume(uint8_t device, char volume, uint64_t mb) { return extend(device, volume, mb); }
int ExtendRequestedVolume_A(const char *dev, char volume, uint64_t mb) { int i = resolve(dev); return i < 0 ? FAILURE : extend(i, volume, mb); }

/* Copies the MBR partition table of the source disk to the target. */
int DuplicatePartionInfo(const char *src, const char *dst, uint32_t sbps, uint32_t tbps)
{
    int s = resolve(src), t = resolve(dst);
    uint8_t a[SECTOR], b[SECTOR];
    (void)sbps; (void)tbps;
    if (s < 0 || t < 0 || rw_disk(s, 0, a, SECTOR, 0) || rw_disk(t, 0, b, SECTOR, 0)) return FAILURE;
    memcpy(b + 440, a + 440, 72);
    return rw_disk(t, 0, b, SECTOR, 1);
}

int ModifyDiskSignature(const char *dev, uint32_t *sig)
{
    int i = resolve(dev);
    uint8_t mbr[SECTOR];
    if (i < 0 || rw_disk(i, 0, mbr, SECTOR, 0)) return FAILURE;
    put32(mbr + 440, *sig);
    return rw_disk(i, 0, mbr, SECTOR, 1);
}

/* 009 Signature's Modify: disk N gets a new MBR disk signature (the next step of an LCG from the old one). */
int ChageDiskSignature(int index)
{
    uint8_t mbr[SECTOR];
    if (rw_disk(index, 0, mbr, SECTOR, 0)) return FAILURE;
    put32(mbr + 440, le32(mbr + 440) * 1664525u + 1013904223u);
    return rw_disk(index, 0, mbr, SECTOR, 1);
}

int WipBootSector(const char *dev)
{
    int i = resolve(dev);
    uint8_t mbr[SECTOR];
    if (i < 0 || rw_disk(i, 0, mbr, SECTOR, 0)) return FAILURE;
    memset(mbr, 0, 440);
    return rw_disk(i, 0, mbr, SECTOR, 1);
}

int SetRemovalPolicy(const char *dev, int policy)
{
    int i = resolve(dev);
    if (i < 0) return FAILURE;
    kv_setint(i, "info", "removalpolicy", policy);
    return SUCCESS;
}

/* ---------- disk to disk and file copies ---------- */

#define CHUNK (1 << 20)

/* Copies the source disk onto the target, reporting percent done through cb (may be NULL);
   a nonzero answer from cb stops the copy with 7 (EzImageStatus.AbortedByUser). */
static int copy_disk(int s, int t, int (*cb)(int))
{
    uint64_t size = disk_size(s), done = 0;
    if (size == 0 || disk_size(t) < size) return FAILURE;
    uint8_t *buf = malloc(CHUNK);
    int rc = SUCCESS;
    while (done < size && rc == SUCCESS) {
        uint32_t n = size - done < CHUNK ? (uint32_t)(size - done) : CHUNK;
        rc = rw_disk(s, done, buf, n, 0);
        if (rc == SUCCESS) rc = rw_disk(t, done, buf, n, 1);
        done += n;
        if (cb && cb((int)(done * 100 / size)) && rc == SUCCESS) rc = 7;
    }
    free(buf);
    return rc;
}

/* 008/009 ImagingProgressCallback: percent, volume, request type, phase, image type, cancel (set
   nonzero by the caller to stop). Reported as request byte 0's type, phase 16 (RequestPhase.Transfer),
   image type 2 (ImageType.Image), volume 0. */
typedef void (*imaging_cb)(uint8_t percent, uint8_t volume, uint8_t type, uint8_t phase, uint8_t image, uint8_t *cancel);
static imaging_cb img_cb;
static uint8_t img_type;
static int img_progress(int p)
{
    uint8_t cancel = 0;
    if (img_cb) img_cb((uint8_t)p, 0, img_type, 16, 2, &cancel);
    return cancel;
}
int DuplicateDiskData_A(uint8_t *req, imaging_cb cb, const char *src, const char *dst)
{
    int s = resolve(src), t = resolve(dst);
    if (s < 0 || t < 0) return FAILURE;
    img_cb = cb;
    img_type = req ? req[0] : 0;
    return copy_disk(s, t, img_progress);
}
int DuplicateDiskData_B(uint8_t *req, imaging_cb cb, const char *src, const char *dst, guid_t g)
{
    (void)g;
    return DuplicateDiskData_A(req, cb, src, dst);
}

/* ---------- DD4 / DD5 docks ---------- */

/* Dock information record (IsThatDD4Device_A), offsets by DD4DeviceOffsets. */
static const int dd4_offset[20] = { 0, 1, 2, 3, 4, 6, 8, 10, 12, 16, 48, 96, 128, 129, 130, 131, 132, 133, 136, 168 };
int GetDD4DeviceOffset_A(int member) { return member >= 0 && member < 20 ? dd4_offset[member] : 0; }

static int dock_of(const char *dev) { int i = resolve(dev); return i >= 0 && side_exists(i, "dock") ? i : -1; }

/* An ATA identify string: space padded, each pair of characters stored swapped. */
static void ata_string(uint8_t *dst, size_t len, const char *src)
{
    size_t n = strlen(src);
    for (size_t k = 0; k + 1 < len; k++) dst[k ^ 1] = k < n ? (uint8_t)src[k] : ' ';
}

static void dock_info(int i, uint8_t *b)
{
    char v[200];
    memset(b, 0, 200);
    b[dd4_offset[0]] = 1;
    b[dd4_offset[1]] = (uint8_t)kv_int(i, "dock", "protocol", 1);
    b[dd4_offset[2]] = (uint8_t)kv_int(i, "dock", "type", 13);   /* EzBackupSwap */
    b[dd4_offset[3]] = 1;
    uint16_t fw = (uint16_t)kv_int(i, "dock", "firmware", 0x0100);
    b[dd4_offset[4]] = fw & 0xFF; b[dd4_offset[4] + 1] = fw >> 8;
    b[dd4_offset[6]] = fw & 0xFF; b[dd4_offset[6] + 1] = fw >> 8;
    snprintf(v, sizeof v, "DOCK%04d", i);
    snprintf((char *)b + dd4_offset[9], 32, "%s", v);
    if (kv_int(i, "dock", "present", 1)) {
        if (!kv_get(i, "info", "product", v, sizeof v)) strcpy(v, "Image Disk");
        ata_string(b + dd4_offset[10], 40, v);
        if (!kv_get(i, "info", "serial", v, sizeof v)) snprintf(v, sizeof v, "IMG%08X", disk_signature(i));
        ata_string(b + dd4_offset[11], 20, v);
    }
    b[dd4_offset[12]] = (uint8_t)kv_int(i, "dock", "keylock", 0);
    b[dd4_offset[13]] = (uint8_t)kv_int(i, "dock", "power", 1);
    b[dd4_offset[16]] = (uint8_t)kv_int(i, "dock", "securitylevel", 0);
    b[dd4_offset[17]] = (uint8_t)kv_int(i, "dock", "security", 0);
    /* The user password as it was set (kept as hex in the state file). */
    if (kv_get(i, "dock", "password", v, sizeof v))
        for (unsigned k = 0, x; k < 32 && sscanf(v + 2 * k, "%2x", &x) == 1; k++) b[dd4_offset[19] + k] = (uint8_t)x;
}

/* 004 declares (name, info, interface, password), 003 (name, info, volume): both fill info. */
int IsThatDD4Device_A(const char *dev, uint8_t *info, int a, int b)
{
    (void)a; (void)b;
    int i = dock_of(dev);
    if (i < 0) return FAILURE;
    if (info) dock_info(i, info);
    return SUCCESS;
}
int IsThatDD5Device_A(const char *dev, uint8_t *info, int a, int b) { return IsThatDD4Device_A(dev, info, a, b); }

#define CMD_MOUNT 18     /* MIVEZO_MountDisMount: sub 0 load, 1 eject, 2 state */
#define CMD_SECURITY 20  /* MIVEZO_Security: sub F1 set password, F2 unlock, F6 disable password */
#define CMD_READBUF 4
#define CMD_INIT 0
#define CMD_REBOOT 13

/* Runs one dock command on dock i; buf gets the reply (byte 0 state for the mount command). */
static int dock_command(int i, int code, int sub, const uint8_t *data, uint8_t *buf)
{
    char pw[72];
    switch (code) {
    case CMD_MOUNT:
        if (sub == 0) { kv_setint(i, "dock", "present", 1); return SUCCESS; }
        if (sub == 1) {
            if (kv_int(i, "dock", "keylock", 0)) return 40;   /* Err_DupliDiskIsBusy: key locked */
            kv_setint(i, "dock", "present", 0);
            return SUCCESS;
        }
        if (sub == 2) { if (buf) buf[0] = (uint8_t)!kv_int(i, "dock", "present", 1); return SUCCESS; }
        return 37;   /* Err_UtilitySubCommandNotSupported */
    case CMD_SECURITY:
        memset(pw, 0, sizeof pw);
        if (data) for (int k = 0; k < 32 && data[7 + k]; k++) sprintf(pw + 2 * k, "%02X", data[7 + k]);
        if (sub == 0xF1) { kv_set(i, "dock", "password", pw); kv_setint(i, "dock", "security", 3); return SUCCESS; }
        if (sub == 0xF2 || sub == 0xF6) {
            char cur[72] = "";
            kv_get(i, "dock", "password", cur, sizeof cur);
            if (strcmp(cur, pw)) return 35;   /* Err_UtilityCommandError */
            if (sub == 0xF6) { kv_set(i, "dock", "password", NULL); kv_setint(i, "dock", "security", 1); }
            else kv_setint(i, "dock", "locked", 0);
            return SUCCESS;
        }
        if (sub == 0xF5) { kv_setint(i, "dock", "locked", 1); return SUCCESS; }
        return 37;
    case CMD_READBUF:
        if (buf) dock_info(i, buf);
        return SUCCESS;
    case CMD_INIT:     /* the unit starts over and loads its drive */
    case CMD_REBOOT:
        kv_setint(i, "dock", "present", 1);
        return SUCCESS;
    default:
        return 36;   /* Err_UtilityCommandNotSupported */
    }
}

/* 003/009: CommandPack byte 0 command, byte 1 sub-command. */
int SendDD4Device_Command(const char *dev, uint8_t *pack, uint8_t *buf)
{
    int i = dock_of(dev);
    return i < 0 ? FAILURE : dock_command(i, pack[0], pack[1], pack, buf);
}
int SendSecurityCommand_A(const char *dev, uint8_t *pack, uint8_t *buf) { return SendDD4Device_Command(dev, pack, buf); }

/* 004: a dock by disk index. */
int SendNew_DD4Command(char volume, uint8_t device, uint8_t code, uint8_t sub, dd4_cb cb, uint8_t *buf)
{
    (void)volume;
    char names[MAXDISKS][256];
    if (device >= list_images(names) || !side_exists(device, "dock")) return FAILURE;
    int rc = dock_command(device, code, sub, buf, buf);
    if (cb) cb(100, 0);
    return rc;
}

int DisMountDeviceVolumes(const char *dev) { return resolve(dev) < 0 ? FAILURE : SUCCESS; }
int SetEzBackupSwapTransferMode(const char *name, uint8_t os, uint8_t mode)
{
    (void)os;
    int i = dock_of(name);
    if (i < 0) return FAILURE;
    kv_setint(i, "dock", "protocol", mode);
    return SUCCESS;
}

/* Reads an Intel HEX firmware file, reporting progress; on success the dock's firmware level becomes
   the file's record count checksum-free "version" (its first data word). */
int FirmWareUpgrade_A(const char *dev, uint8_t *info, progress3_cb cb, const char *file)
{
    int i = dock_of(dev);
    if (i < 0) return FAILURE;
    char path[1024];
    FILE *f = fopen(unix_path(file, path, sizeof path), "r");
    if (!f) return 2;
    char line[600];
    long total = 0, done = 0, first = -1;
    while (fgets(line, sizeof line, f)) if (line[0] == ':') total++;
    rewind(f);
    while (fgets(line, sizeof line, f)) {
        if (line[0] != ':') continue;
        unsigned n, addr, type, sum = 0, b;
        if (sscanf(line + 1, "%2x%4x%2x", &n, &addr, &type) != 3) { fclose(f); return 44; }
        for (unsigned k = 0; k < n + 5; k++) { if (sscanf(line + 1 + 2 * k, "%2x", &b) != 1) { fclose(f); return 44; } sum += b; }
        if (sum & 0xFF) { fclose(f); return 44; }   /* Err_FlashUpgradeFailure */
        if (type == 0 && first < 0 && n >= 2) { unsigned lo, hi; sscanf(line + 9, "%2x%2x", &lo, &hi); first = lo | hi << 8; }
        done++;
        if (cb) cb((uint8_t)(done * 100 / total), 1, (uint8_t)(done & 0xFF));
    }
    fclose(f);
    if (total == 0) return 44;
    if (first >= 0) kv_setint(i, "dock", "firmware", first);
    if (info) dock_info(i, info);
    return SUCCESS;
}

/* ---------- file duplicate and compare ---------- */

/* Status codes the callers test: 0 done, 5 access denied, 32 file in use, 38 end of file. */
#define ERR_COMPARE_SIZE 80   /* EzImageStatus.Err_Compare_FileSizeMisMatch */
#define ERR_COMPARE_DATA 82   /* EzImageStatus.Err_Compare_FileDataFailed */
typedef void (*percent_cb)(uint8_t percent);
typedef void (*compare_cb)(uint8_t percent, uint64_t offset, uint8_t v1, uint8_t v2);

static int open_status(void) { return errno == EACCES || errno == EPERM ? 5 : errno == EBUSY || errno == ETXTBSY ? 32 : 2; }

int DuplicateFile(const char *src, const char *dst, percent_cb cb)
{
    char s[1024], t[1024];
    FILE *in = fopen(unix_path(src, s, sizeof s), "rb");
    if (!in) return open_status();
    FILE *out = fopen(unix_path(dst, t, sizeof t), "wb");
    if (!out) { int s = open_status(); fclose(in); return s; }
    struct stat st;
    fstat(fileno(in), &st);
    uint8_t *buf = malloc(CHUNK);
    uint64_t done = 0;
    size_t n;
    int rc = SUCCESS;
    while ((n = fread(buf, 1, CHUNK, in)) > 0) {
        if (fwrite(buf, 1, n, out) != n) { rc = FAILURE; break; }
        done += n;
        if (cb) cb((uint8_t)(done * 100 / st.st_size));
    }
    if (rc == SUCCESS && done < (uint64_t)st.st_size) rc = 38;
    if (st.st_size == 0 && cb) cb(100);
    free(buf);
    fclose(in);
    if (fclose(out) && rc == SUCCESS) rc = FAILURE;
    return rc;
}
int DuplicateFileEx(const char *src, const char *dst) { return DuplicateFile(src, dst, NULL); }

/* Compares two files; counts differing bytes in *diff (bytes past the shorter end count too). */
static int compare(const char *a, const char *b, compare_cb cb, uint64_t *diff, int stop_at_first)
{
    char s[1024], t[1024];
    FILE *x = fopen(unix_path(a, s, sizeof s), "rb");
    if (!x) return open_status();
    FILE *y = fopen(unix_path(b, t, sizeof t), "rb");
    if (!y) { int s = open_status(); fclose(x); return s; }
    struct stat sa, sb;
    fstat(fileno(x), &sa);
    fstat(fileno(y), &sb);
    uint8_t *p = malloc(CHUNK), *q = malloc(CHUNK);
    uint64_t done = 0, d = 0, big = sa.st_size > sb.st_size ? sa.st_size : sb.st_size;
    uint64_t common = sa.st_size < sb.st_size ? sa.st_size : sb.st_size;
    while (done < common && !(stop_at_first && d)) {
        size_t n = fread(p, 1, CHUNK, x), m = fread(q, 1, CHUNK, y), k = n < m ? n : m;
        if (k == 0) break;
        for (size_t i = 0; i < k; i++)
            if (p[i] != q[i]) {
                d++;
                if (cb) cb((uint8_t)((done + i) * 100 / big), done + i, p[i], q[i]);
                if (stop_at_first) break;
            }
        done += k;
    }
    if (!(stop_at_first && d)) d += big - common;
    free(p); free(q);
    fclose(x); fclose(y);
    if (diff) *diff = d;
    if (sa.st_size != sb.st_size) return stop_at_first ? 38 : ERR_COMPARE_SIZE;
    return d ? ERR_COMPARE_DATA : SUCCESS;
}

/* 0 same bytes, 38 when one file ends before the other, 82 when the data differs. */
int FileCompare(const char *a, const char *b) { return compare(a, b, NULL, NULL, 1); }

/* The callback gets each differing byte, the count goes to *diff: EzImageStatus.Success (107) when the
   sizes agree, EzRet_File_Sizes_Are_Different (108) when they do not. */
int FileCompare_A(compare_cb cb, const char *a, const char *b, uint64_t *diff)
{
    int rc = compare(a, b, cb, diff, 0);
    return rc == SUCCESS || rc == ERR_COMPARE_DATA ? 107 : rc == ERR_COMPARE_SIZE ? 108 : rc;
}
int FileCompare_B(compare_cb cb, const char *a, const char *b, uint64_t *diff) { return FileCompare_A(cb, a, b, diff); }

/* ---------- disk map (008/009 DiskManager): volume records and the rearranged ("temporary") layout ---------- */

/* Volume record: [0] letter, [1] system ID, [2] boot flag, [3] MBR slot, [4] can create (free space),
   [5] can expand, [6] can move, [7] in an extended partition. */
static void volume_record(const uint8_t *lay, uint8_t volume, uint8_t *buf)
{
    const uint8_t *l = lay + LAY_START + volume * LAY_WIDTH;
    memset(buf, 0, 16);
    if (volume >= lay[0]) return;
    int free_after = volume + 1 < lay[0] && lay[LAY_START + (volume + 1) * LAY_WIDTH + 2] == 0x20;
    int free_before = volume > 0 && lay[LAY_START + (volume - 1) * LAY_WIDTH + 2] == 0x20;
    buf[0] = l[0]; buf[1] = l[2]; buf[2] = l[3]; buf[3] = l[1];
    buf[4] = l[2] == 0x20;
    buf[5] = l[2] != 0x20 && free_after;
    buf[6] = l[2] != 0x20 && (free_after || free_before);
    buf[7] = 0;
}

int GetVolumesDataInfo(uint8_t device, uint8_t volume, uint8_t *buf)
{
    if (build_layout(device, last_layout[device % MAXDISKS])) return FAILURE;
    volume_record(last_layout[device % MAXDISKS], volume, buf);
    return SUCCESS;
}

/* Which free space a volume may take: LayoutWidth asks "free space to the right", Size "to the left". */
uint8_t GetDiskVolumeAllowedFeatures(uint8_t device, uint8_t volume, int type)
{
    uint8_t rec[16];
    if (GetVolumesDataInfo(device, volume, rec)) return 0;
    const uint8_t *lay = last_layout[device % MAXDISKS];
    if (type == 3) return rec[5];
    if (type == 4) return volume > 0 && lay[LAY_START + (volume - 1) * LAY_WIDTH + 2] == 0x20 && rec[1] != 0x20;
    return 0;
}

/* Whole megabytes of percent of a unit's size: what a size slider over that unit takes from it
   (the callers add it to the volume beside it and pass it on as a partition length in MB). */
static int64_t extra_size(const uint8_t *lay, uint8_t volume, uint8_t percent)
{
    if (volume >= lay[0]) return 0;
    return (int64_t)(get64(lay + LAY_START + volume * LAY_WIDTH + 40) * percent / 100 * SECTOR / 1048576);
}
int64_t GetExtraSizeValue(uint8_t device, uint8_t volume, uint8_t percent)
{
    if (build_layout(device, last_layout[device % MAXDISKS])) return 0;
    return extra_size(last_layout[device % MAXDISKS], volume, percent);
}

/* The rearranged layout: one pending move of a volume into free space, not yet done on the disk. */
static uint8_t temp_layout[LAY_START + LAY_MAXUNITS * LAY_WIDTH];
static int temp_device = -1, temp_slot, temp_volume;
static uint32_t temp_start;

static int plan_move(int device, uint8_t src, uint8_t dst, uint8_t percent, int64_t at)
{
    uint8_t lay[sizeof temp_layout];
    if (build_layout(device, lay) || src >= lay[0] || dst >= lay[0]) return 0;
    const uint8_t *s = lay + LAY_START + src * LAY_WIDTH, *d = lay + LAY_START + dst * LAY_WIDTH;
    if (s[2] == 0x20) return 0;
    uint64_t count = get64(s + 40), fs = get64(d + 16), fc = get64(d + 40), start;
    if (d[2] != 0x20 && dst != src) return 0;
    /* the free unit plus the volume's own place when they touch */
    uint64_t lo = fs, hi = fs + fc;
    if (get64(s + 16) + count == fs || dst == src) lo = get64(s + 16) < lo ? get64(s + 16) : lo;
    if (fs + fc == get64(s + 16)) hi = get64(s + 16) + count;
    if (hi - lo < count) return 0;
    /* a drop on another unit places the volume inside that unit, at the percent of its room */
    start = at >= 0 ? (uint64_t)at : dst == src ? lo + (hi - lo - count) * percent / 100 : fs + (fc > count ? fc - count : 0) * percent / 100;
    start = start / 2048 * 2048;
    if (start < lo) start += 2048;
    if (start < lo || start + count > hi) return 0;
    temp_device = device; temp_slot = s[1]; temp_start = (uint32_t)start;
    /* the layout as it will be after the move */
    part_t p[4];
    int n = partitions(device, p), u = 0;
    uint64_t total = disk_size(device) / SECTOR, pos = 63;
    for (int i = 0; i < n; i++) if (p[i].slot == temp_slot) p[i].start = temp_start;
    for (int i = 1; i < n; i++) for (int j = i; j > 0 && p[j].start < p[j - 1].start; j--) { part_t t = p[j]; p[j] = p[j - 1]; p[j - 1] = t; }
    memset(temp_layout, 0, sizeof temp_layout);
    if (n && p[0].start < pos) pos = p[0].start;
    for (int i = 0; i < n; i++) {
        if (p[i].start > pos + 2048) lay_unit(temp_layout, u++, device, pos, p[i].start - pos, NULL, total);
        if (p[i].slot == temp_slot) temp_volume = u;
        lay_unit(temp_layout, u++, device, p[i].start, p[i].count, &p[i], total);
        pos = (uint64_t)p[i].start + p[i].count;
    }
    if (total > pos + 2048) lay_unit(temp_layout, u++, device, pos, total - pos, NULL, total);
    temp_layout[0] = (uint8_t)u; temp_layout[1] = (uint8_t)n; temp_layout[2] = LAY_START; temp_layout[4] = LAY_WIDTH & 0xFF; temp_layout[5] = LAY_WIDTH >> 8;
    return u;
}

int MovePartition_LayOut(uint8_t device, uint8_t src, uint8_t dst, uint8_t percent) { return plan_move(device, src, dst, percent, -1); }
int MovePartition_LayOut_A(uint8_t device, uint8_t src, uint8_t dst, uint8_t percent, uint32_t bps) { (void)bps; return plan_move(device, src, dst, percent, -1); }
int MovePartition_LayOut_B(const char *dev, uint8_t *layout, uint8_t src, uint8_t dst, uint8_t percent, uint32_t bps)
{
    (void)bps;
    int i = resolve(dev), u = i < 0 ? 0 : plan_move(i, src, dst, percent, -1);
    if (u && layout) memcpy(layout, temp_layout, sizeof temp_layout);
    return u;
}
int Move_Partition_LayOut_Left(uint8_t device, uint8_t volume, uint64_t target)
{
    uint8_t lay[sizeof temp_layout];
    if (build_layout(device, lay) || volume == 0) return 0;
    return plan_move(device, volume, volume - 1, 0, (int64_t)target);
}
uint8_t Get_NewVolumeIndex(void) { return (uint8_t)temp_volume; }
uint8_t Get_NewVolumeIndex_B(const uint8_t *layout) { (void)layout; return (uint8_t)temp_volume; }
uint64_t Get_DiskVolumeData(uint8_t device, uint8_t volume, int type)
{
    return (int)device == temp_device ? GetDiskVolumeData_A(temp_layout, volume, type) : GetDiskVolumeData(device, volume, type);
}
uint64_t Get_DiskVolumeData_B(const uint8_t *layout, uint8_t volume, int type) { return GetDiskVolumeData_A(layout, volume, type); }
int Get_VolumesDataInfo(uint8_t device, uint8_t volume, uint8_t *buf)
{
    if ((int)device != temp_device) return GetVolumesDataInfo(device, volume, buf);
    volume_record(temp_layout, volume, buf);
    return SUCCESS;
}
/* The _B record has one byte more before the system ID (its MBR slot): [0] letter, [1] slot, [2] system ID,
   [3] boot flag, [4] slot, [5] can create, [6] can expand, [7] can move, [8] in an extended partition. */
int Get_VolumesDataInfo_B(const uint8_t *layout, uint8_t volume, uint8_t *buf)
{
    uint8_t r[16];
    volume_record(layout, volume, r);
    memset(buf, 0, 16);
    buf[0] = r[0]; buf[1] = r[3];
    memcpy(buf + 2, r + 1, 7);
    return SUCCESS;
}
int64_t Get_ExtraSizeValue(uint8_t device, uint8_t volume, uint8_t percent)
{
    return (int)device == temp_device ? extra_size(temp_layout, volume, percent) : GetExtraSizeValue(device, volume, percent);
}

static volatile int cancel_requested;
int CancelBackup_Restore(void) { cancel_requested = 1; return SUCCESS; }

typedef void (*move_cb)(uint8_t phase, uint8_t volume, uint8_t percent, int32_t counter);

/* Moves the planned volume's sectors to their new start (copying in the safe direction), then
   points its MBR entry there. */
static int do_move(int device, move_cb cb)
{
    part_t p[4];
    int n = partitions(device, p), k = -1;
    for (int i = 0; i < n; i++) if (p[i].slot == temp_slot) k = i;
    if (k < 0 || device != temp_device) return FAILURE;
    uint64_t from = p[k].start, to = temp_start, count = p[k].count, chunk = CHUNK / SECTOR, done = 0;
    uint8_t *buf = malloc(CHUNK);
    int rc = SUCCESS;
    cancel_requested = 0;
    while (done < count && rc == SUCCESS) {
        uint64_t c = count - done < chunk ? count - done : chunk;
        uint64_t off = to > from ? count - done - c : done;
        rc = rw_disk(device, (from + off) * SECTOR, buf, (uint32_t)(c * SECTOR), 0);
        if (rc == SUCCESS) rc = rw_disk(device, (to + off) * SECTOR, buf, (uint32_t)(c * SECTOR), 1);
        done += c;
        if (cb) cb(1, (uint8_t)temp_volume, (uint8_t)(done * 100 / count), (int32_t)done);
        if (cancel_requested) rc = 7;   /* EzImageStatus.AbortedByUser */
    }
    free(buf);
    if (rc == SUCCESS) rc = write_entry(device, temp_slot, p[k].type, (uint32_t)to, (uint32_t)count);
    if (rc == SUCCESS) temp_device = -1;
    return rc;
}

/* Command record: [0] volume, [1] device, [2] partition, [3] command (5 = move volume), [5] application. */
int Partition_Tools(const uint8_t *cmd, move_cb cb, uint8_t *buf)
{
    (void)buf;
    return cmd[3] == 5 ? do_move(cmd[1], cb) : 34;   /* EzImageStatus.Err_NotIplementedYet */
}
int Partition_Tools_B(const char *dev, const uint8_t *cmd, uint64_t location, move_cb cb, uint8_t *buf)
{
    (void)buf;
    int i = resolve(dev);
    if (i < 0) return FAILURE;
    if (location && i == temp_device) temp_start = (uint32_t)location;
    return cmd[3] == 5 ? do_move(i, cb) : 34;
}

/* 009's volume command (VolumeCommandStruc, passed by value): DriveLetter, CommandCode (0 create, 2 delete,
   3 extend), SubCommandCode, PartitionType (004 PartitionFormat, the MBR system ID), StartingOffset, PartitionLength. */
typedef struct { uint8_t letter, code, sub, type; uint64_t start, length; } vcmd_t;

/* The MBR slot of a volume path "\\?\ezimage#<disk>#<slot>" (0 when it names none). */
static int volume_slot(const char *vol, int *disk)
{
    const char *p = vol ? strstr(vol, "ezimage#") : NULL;
    int d, s;
    if (!p || sscanf(p + 8, "%d#%d", &d, &s) != 2) return 0;
    *disk = d;
    return s;
}

/* A new partition of length bytes at offset when that space is free, else in the first free gap that holds it. */
static int create_in_gap(int index, uint64_t offset, uint64_t length, int type)
{
    part_t p[4];
    int n = partitions(index, p);
    uint64_t at = 2048, total = disk_size(index) / SECTOR, c = length / SECTOR;
    if (offset && create_partition(index, offset, length, type) == SUCCESS) return SUCCESS;
    for (int i = 0; i <= n; i++) {
        uint64_t end = i < n ? p[i].start : total;
        if (end > at && end - at >= c) return create_partition(index, at * SECTOR, length, type);
        if (i < n) at = (uint64_t)p[i].start + p[i].count;
    }
    return FAILURE;
}

/* Create (length in bytes), delete (the volume's letter goes too) or extend (PartitionLength in MB) a partition. */
int Partition_Tools_A(const char *dev, const char *vol, uint64_t offset, uint64_t length, vcmd_t cmd)
{
    int i = resolve(dev), d = i, slot = volume_slot(vol, &d);
    part_t p[4];
    char k[16];
    if (cmd.code == 0) return i < 0 ? FAILURE : create_in_gap(i, offset, length, cmd.type ? cmd.type : 7);
    if (!slot) return FAILURE;
    int n = partitions(d, p);
    for (int j = 0; j < n; j++) {
        if (p[j].slot != slot) continue;
        if (cmd.code == 2) {
            snprintf(k, sizeof k, "letter%d", slot);
            kv_set(d, "info", k, NULL);
            return write_entry(d, slot, 0, 0, 0);
        }
        if (cmd.code == 3) {
            uint64_t limit = j + 1 < n ? p[j + 1].start : disk_size(d) / SECTOR, c = p[j].count + cmd.length * 2048;
            return p[j].start + c > limit ? FAILURE : write_entry(d, slot, p[j].type, p[j].start, (uint32_t)c);
        }
    }
    return 34;   /* EzImageStatus.Err_NotIplementedYet */
}

/* Host protected area: SetHPALBA/CreateHPA hide the disk from LBA on ("hpa=" in its .info), RemoveHPA shows it all. */
typedef struct { int32_t command; uint64_t lba; } hpa_t;
int HostProtectArrea(const char *dev, hpa_t *cmd, uint64_t lba)
{
    int i = resolve(dev);
    if (i < 0 || !cmd) return FAILURE;
    if (cmd->command == 0) kv_set(i, "info", "hpa", NULL);
    else kv_setint(i, "info", "hpa", (long)lba);
    return SUCCESS;
}

typedef void (*migrate_cb)(uint8_t percent, uint8_t partition, uint8_t total);
static migrate_cb mig_cb;
static int mig_progress(int p) { if (mig_cb) mig_cb((uint8_t)p, 0, 1); return 0; }
/* Copies disk source onto disk destination (008/009 MigrateDisk). */
int DuplicateDiskData(migrate_cb cb, uint8_t src, uint8_t dst, uint8_t type, uint8_t percent)
{
    (void)type; (void)percent;
    mig_cb = cb;
    return copy_disk(src, dst, mig_progress);
}

int DisMountDevice(uint8_t device) { return disk_size(device) ? SUCCESS : FAILURE; }
int ReIntilizeRemovableDevice(uint8_t device) { return disk_size(device) ? SUCCESS : FAILURE; }
int SimulateUserData(const char *file, uint8_t enabled) { (void)file; return enabled ? FAILURE : SUCCESS; }
int DumpDebugData(uint8_t *buf, uint32_t size) { if (buf && size) buf[0] = 0; return SUCCESS; }

/* Writes the disk's layout as text. */
int DumpDriveVolumesData(const char *file, uint8_t device)
{
    uint8_t lay[sizeof temp_layout];
    if (build_layout(device, lay)) return FAILURE;
    FILE *f = fopen(file, "w");
    if (!f) return FAILURE;
    fprintf(f, "Disk %d: %llu sectors, %d units\n", device, (unsigned long long)(disk_size(device) / SECTOR), lay[0]);
    for (int u = 0; u < lay[0]; u++) {
        const uint8_t *l = lay + LAY_START + u * LAY_WIDTH;
        fprintf(f, "%d: letter %c type %02X start %llu sectors %llu\n", u, l[0] ? l[0] : '-', l[2],
                (unsigned long long)get64(l + 16), (unsigned long long)get64(l + 40));
    }
    fclose(f);
    return SUCCESS;
}

static int unit_string(uint8_t device, uint8_t volume, int off, uint8_t *out, int16_t len)
{
    uint8_t lay[sizeof temp_layout];
    if (build_layout(device, lay) || volume >= lay[0] || len <= 0) return FAILURE;
    snprintf((char *)out, len, "%s", (const char *)lay + LAY_START + volume * LAY_WIDTH + off);
    return SUCCESS;
}
int GetVolumeDeviceName(uint8_t device, uint8_t volume, uint8_t *out, int16_t len) { return unit_string(device, volume, 176, out, len); }
int GetVolumeSymbolicName(uint8_t device, uint8_t volume, uint8_t *out, int16_t len) { return unit_string(device, volume, 128, out, len); }

/* Boot sector: erase it, or hide the disk from booting by saving the sector and clearing its signature. */
int EraseDeviceBootSector_A(const char *dev, uint32_t bps)
{
    uint8_t z[SECTOR] = {0};
    int i = resolve(dev);
    (void)bps;
    return i < 0 ? FAILURE : rw_disk(i, 0, z, SECTOR, 1);
}
int DisableEzMigrationTargetDevice_A(const char *dev, uint32_t bps, uint8_t *saved)
{
    uint8_t mbr[SECTOR];
    int i = resolve(dev);
    (void)bps;
    if (i < 0 || rw_disk(i, 0, mbr, SECTOR, 0)) return FAILURE;
    if (saved) memcpy(saved, mbr, SECTOR);
    mbr[510] = mbr[511] = 0;
    return rw_disk(i, 0, mbr, SECTOR, 1);
}
int EnableEzMigrationTargetDevice(const char *dev, uint32_t bps, uint8_t *saved)
{
    int i = resolve(dev);
    (void)bps;
    if (i < 0 || !saved || saved[510] != 0x55 || saved[511] != 0xAA) return FAILURE;
    return rw_disk(i, 0, saved, SECTOR, 1);
}
/* GPT disks are not made here: every image disk is MBR. */
int ModifyGPTDiskId(const char *dev, uint32_t *id) { (void)dev; (void)id; return FAILURE; }

/* ---------- more dock entry points ---------- */

int GetSwapDeviceMemberOffset_A(uint8_t member) { return GetDD4DeviceOffset_A(member); }

/* 004 DD5 command buffer: byte 5 command code, byte 6 sub-command; status byte 0 gets the result. */
int SendNew_DD5Command(const char *dev, uint8_t *cmd, uint8_t *status, dd4_cb cb)
{
    int i = dock_of(dev);
    if (i < 0) return FAILURE;
    int rc = dock_command(i, cmd[5], cmd[6], cmd, status + 1);
    if (status) status[0] = (uint8_t)rc;
    if (cb) cb(100, 0);
    return rc;
}

/* 009 MIVEZO Support's EzMount commands name the DD5 unit ("DupliDisk-5") and its backup volume by letter: the dock
   disk holding that letter. Command 1 mounts the backup device, 2 dismounts it, 0 runs dock command sub (sub2, -1: none). */
static int dd5_dock(char volume)
{
    char v[2] = {volume, 0};
    int d; part_t p;
    return volume_of_letter(v, &d, &p) == 0 && side_exists(d, "dock") ? d : -1;
}
int DD5BackupDeviceControl(const char *dev, char volume, uint8_t device, int32_t command, int32_t sub, int32_t sub2, uint8_t *status)
{
    (void)dev; (void)device;
    int i = dd5_dock(volume), rc;
    uint8_t buf[SECTOR];
    if (i < 0) rc = FAILURE;
    else if (command == 1) rc = dock_command(i, CMD_MOUNT, 0, NULL, buf);
    else if (command == 2) rc = dock_command(i, CMD_MOUNT, 1, NULL, buf);
    else rc = dock_command(i, sub, sub2, NULL, buf);
    if (status) *status = (uint8_t)rc;
    return rc;
}
/* Command 5 uploads a device descriptor: one sector from Buffer written at Lba of the backup device. */
int DD5BackupDeviceRdWRData(const char *dev, char volume, int32_t type, uint8_t command, uint32_t lba, uint16_t sectors, int32_t mode, uint8_t *buf)
{
    (void)dev; (void)type; (void)mode; (void)sectors;
    int i = dd5_dock(volume);
    if (i < 0 || !buf) return FAILURE;
    return command == 5 ? rw_disk(i, (uint64_t)lba * SECTOR, buf, SECTOR, 1) : 36;
}

/* ATA pass-through (009 Passthru). Task registers: feature, count, sector, cylinder low/high, head, command, ...
   IDENTIFY DEVICE (ECh) fills the 512-byte buffer from the disk (serial, firmware, model, LBA28 and LBA48
   sizes); SLEEP and STANDBY IMMEDIATE are accepted; any other command is aborted. */
int SATA_ATA_PassThru(const char *dev, const uint8_t *regs, uint8_t *buf)
{
    int i = resolve(dev);
    char v[200];
    if (i < 0 || !regs || !buf) return FAILURE;
    if (regs[6] == 0xE6 || regs[6] == 0xE0) return SUCCESS;
    if (regs[6] != 0xEC) return 36;   /* Err_UtilityCommandNotSupported */
    uint64_t sectors = disk_size(i) / SECTOR;
    memset(buf, 0, SECTOR);
    buf[0] = 0x40;                                      /* word 0: fixed drive */
    if (!kv_get(i, "info", "serial", v, sizeof v)) snprintf(v, sizeof v, "IMG%08X", disk_signature(i));
    ata_string(buf + 20, 21, v);                        /* words 10-19 */
    ata_string(buf + 46, 9, "5.0.0.1");                 /* words 23-26 */
    ata_string(buf + 54, 41, kv_get(i, "info", "product", v, sizeof v) ? v : "Image Disk");   /* words 27-46 */
    buf[99] = 0x02;                                     /* word 49: LBA */
    put32(buf + 120, sectors > 0x0FFFFFFF ? 0x0FFFFFFF : (uint32_t)sectors);   /* words 60-61 */
    buf[167] = 0x04;                                    /* word 83: 48-bit addresses */
    put64(buf + 200, sectors);                          /* words 100-103 */
    return SUCCESS;
}

/* ElteRa SCSI command buffer (004 DupliDisk5, 009 Passthru SCSI): no ElteRa device is here, so an image disk
   does not take the vendor command (Err_UnableToIndentifyMIVEZO) and nothing is written to the buffer. */
int SendElteRaCommandBuffer(const char *dev, uint8_t *buf, uint32_t size)
{
    (void)buf; (void)size;
    return resolve(dev) < 0 ? FAILURE : 56;
}

/* EzDuplicator USB control transfer (009 Product Selector): no EzDuplicator USB device is attached, so it fails. */
int EzDuplicator_Usb_ControlTransfer(uint8_t request, uint16_t value, uint16_t index)
{
    (void)request; (void)value; (void)index;
    return FAILURE;
}

/* The dock's EzTouch button: pressed once when the dock file says "eztouch=1". */
static int eztouch(int i)
{
    if (i < 0 || !side_exists(i, "dock") || !kv_int(i, "dock", "eztouch", 0)) return 0;
    kv_set(i, "dock", "eztouch", NULL);
    return 1;
}
int IsEzTouchPressed(int id, int device) { (void)id; return eztouch(device); }
int IsEzTouchPressed_A(int id, const char *dev) { (void)id; return eztouch(resolve(dev)); }

/* ---------- EzWatch file marks and virtual disks ---------- */
#include <sys/xattr.h>

/* EzWatch's mark on a file is an extended attribute here. 0 when the file carries it. */
int SetEzWatchExtentedAtribute(const char *file) { return setxattr(file, "user.ezwatch", "1", 1, 0) ? FAILURE : SUCCESS; }
int ReadEzWatchExtentedAtribute(const char *file) { char v[4]; return getxattr(file, "user.ezwatch", v, sizeof v) > 0 ? SUCCESS : FAILURE; }

/* ---------- virtual disks (VHD) ---------- */

/* A mounted fixed VHD file becomes a disk: a link "vhd-<file name>.img" to it in the disk folder
   (its data is the raw disk; the 512-byte footer at the end is past its partitions), with
   "vhdfile=<path>" in its .info. */
#define ERR_INVALID_VHD 54   /* EzImageStatus.Err_InvalidVhdFileFormat */

static int is_fixed_vhd(const char *file)
{
    uint8_t f[SECTOR];
    struct stat st;
    if (stat(file, &st) || st.st_size < 2 * SECTOR) return 0;
    if (rw_file(file, (uint64_t)st.st_size - SECTOR, f, SECTOR, 0)) return 0;
    return memcmp(f, "conectix", 8) == 0 && f[60] == 0 && f[61] == 0 && f[62] == 0 && f[63] == 2;
}

/* Gives the first partition of disk i a drive letter (the one asked for, else the first free from D). */
static char give_letter(int i, char want)
{
    part_t p[4];
    char names[MAXDISKS][256], k[16], v[2] = {0, 0}, dir[1100];
    int n = partitions(i, p), disks = list_images(names);
    if (n == 0) return 0;
    if (part_letter(i, p[0].slot)) return part_letter(i, p[0].slot);
    for (char c = want ? (char)(want & ~0x20) : 'D'; c <= 'Z'; c++) {
        int used = 0;
        for (int d = 0; d < disks && !used; d++) for (int s = 1; s <= 4; s++) if ((part_letter(d, s) & ~0x20) == c) used = 1;
        if (used) { if (want) return 0; continue; }
        v[0] = c;
        snprintf(k, sizeof k, "letter%d", p[0].slot);
        kv_set(i, "info", k, v);
        snprintf(dir, sizeof dir, "%s/%c:", disks_dir(), c);
        mkdir(dir, 0755);
        return c;
    }
    return 0;
}

/* Links the VHD file into the disk folder; returns its disk index or -1. */
static int attach_vhd(const char *file)
{
    char link[1100], names[MAXDISKS][256], abs[1024];
    const char *base = strrchr(file, '/');
    base = base ? base + 1 : file;
    if (!disks_dir() || !is_fixed_vhd(file) || !realpath(file, abs)) return -1;
    snprintf(link, sizeof link, "%s/vhd-%s.img", disks_dir(), base);
    if (symlink(abs, link) && errno != EEXIST) return -1;
    int n = list_images(names);
    snprintf(link, sizeof link, "vhd-%s.img", base);
    for (int i = 0; i < n; i++) if (strcmp(names[i], link) == 0) { kv_set(i, "info", "vhdfile", abs); return i; }
    return -1;
}

static int vhd_of_letter(char c)
{
    char names[MAXDISKS][256];
    int n = list_images(names);
    for (int i = 0; i < n; i++) {
        if (strncmp(names[i], "vhd-", 4)) continue;
        for (int s = 1; s <= 4; s++) if (c && (part_letter(i, s) & ~0x20) == (c & ~0x20)) return i;
    }
    return -1;
}

int MountVhd(const char *file, char letter)
{
    int i = attach_vhd(file);
    if (i < 0) return ERR_INVALID_VHD;
    return give_letter(i, letter) ? SUCCESS : FAILURE;
}

int UnMountVhd(const char *letter)
{
    int i = vhd_of_letter(letter ? letter[0] : 0);
    char f[1024], info[1100];
    if (i < 0) return FAILURE;
    disk_file(i, f, sizeof f);
    snprintf(info, sizeof info, "%s.info", f);
    unlink(info);
    return unlink(f) ? FAILURE : SUCCESS;
}

/* 0 when the letter is a volume of a VHD mounted here; Path gets the VHD file. */
int IsThatVolumeMountedByEzMount(char letter, char *path)
{
    int i = vhd_of_letter(letter);
    char v[1024];
    if (i < 0 || !kv_get(i, "info", "vhdfile", v, sizeof v)) return FAILURE;
    if (path) snprintf(path, 261, "%s", v);
    return SUCCESS;
}

/* The drive letter of an attached virtual disk's first volume, given one as Windows would. */
int GetVirtualDiskDriveLetter(const char *dev, char *letter)
{
    int i = resolve(dev);
    char c = i < 0 ? 0 : give_letter(i, 0);
    if (!c) return FAILURE;
    *letter = c;
    return SUCCESS;
}

/* The volume a restore point's image was taken of: an image file is named by its volume's letter
   ("C.vhd", snapshots "C_1.snp"), which is what Letter gets. */
int Get_VhdFileSourceVolume(const char *catalog, const char *vhd, char *letter)
{
    (void)catalog;
    if (!vhd || !letter || !((vhd[0] | 0x20) >= 'a' && (vhd[0] | 0x20) <= 'z')) return FAILURE;
    *letter = (char)(vhd[0] & ~0x20);
    return SUCCESS;
}

/* For the virtdisk stand-in: attach and detach by file. */
int EzImageAttachVhd(const char *file) { return attach_vhd(file); }
int EzImageDetachDisk(int index)
{
    char f[1024], info[1100];
    if (disk_file(index, f, sizeof f)) return FAILURE;
    snprintf(info, sizeof info, "%s.info", f);
    unlink(info);
    return unlink(f) ? FAILURE : SUCCESS;
}

int Get_Vhd_Snap_FileProgressStatus(void *path, int *status) { (void)path; if (status) *status = 0; return FAILURE; }

/* ---------- DD5 flash image files (009 CreateDD5Image) and disk bitmaps (009 DiskImage) ---------- */

/* Flash info record: one 32-bit address per eFlashMember. */
int GetDupliDiskFlashInfoMemberOffset(uint8_t member) { return member * 4; }

/* DD5 configuration record: its members in the order of 004's ConfigurationMemberInfo, packed, each
   of the byte count below. It opens with the 2-byte signature 0x5A 0xA5 that 004 checks; versions,
   flash addresses and sizes, GPIO registers and the tracking counters are 32-bit; serial number,
   logging path and model number are text. A member's size is given in bits. */
static const uint8_t dd5_config_size[] = {
    2, 1, 1, 1, 1, 1, 16, 4, 4, 4, 4, 4, 4,                 /* Signature .. verstions_firmware_upgrade */
    24, 1, 1, 2, 2, 1, 1,                                   /* LoggingPath .. BuzzerOnIffailure */
    1, 1, 1, 1, 2, 1, 1, 1, 1, 1, 1, 1,                     /* HostATASpeed .. DuplicatorType */
    16, 1, 2, 2, 1, 2, 1, 1, 1, 1, 1, 1, 1, 1,              /* ModelNumber .. Startup_General */
    1, 1, 1, 1, 1, 1, 1, 2, 1,                              /* ProductCategory .. HostTypes */
    4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4,                        /* Flash_Base_Uboot .. Flash_Upgarde_Rootsfs_size */
    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,                  /* debugger_PrintHostRequests .. debugger_BootLocation */
    4, 4, 4, 4, 4, 4,                                       /* gpp_control_0 .. gpp_blinks_1 */
    1, 4, 4, 1, 1, 1, 1, 1, 1, 4, 4, 4                      /* tracklastwrites .. gpio_blinks */
};
#define DD5_CONFIG_MEMBERS (int)sizeof dd5_config_size

uint8_t GetDupliDiskDD5MemberSize(uint8_t member) { return member < DD5_CONFIG_MEMBERS ? dd5_config_size[member] * 8 : 0; }

int GetDupliDiskDD5ConfigurationMemberOffset(uint8_t member)
{
    int offset = 0;
    for (int i = 0; i < member && i < DD5_CONFIG_MEMBERS; i++) offset += dd5_config_size[i];
    return offset;
}

/* A new flash image of size bytes, erased (all 0xFF). */
int ResetDD5ImageFile(const char *file, uint32_t size)
{
    FILE *f = fopen(file, "wb");
    if (!f) return open_status();
    uint8_t buf[4096];
    memset(buf, 0xFF, sizeof buf);
    for (uint32_t done = 0; done < size; ) {
        uint32_t n = size - done < sizeof buf ? size - done : (uint32_t)sizeof buf;
        if (fwrite(buf, 1, n, f) != n) { fclose(f); return FAILURE; }
        done += n;
    }
    return fclose(f) ? FAILURE : SUCCESS;
}

/* Writes the source file's bytes into the image at offset. */
int MerageDD5ImageFile(const char *src, const char *dst, uint64_t offset)
{
    FILE *in = fopen(src, "rb");
    if (!in) return open_status();
    uint8_t *buf = malloc(CHUNK);
    size_t n;
    int rc = SUCCESS;
    while (rc == SUCCESS && (n = fread(buf, 1, CHUNK, in)) > 0) {
        FILE *out = fopen(dst, "r+b");
        if (!out) { rc = open_status(); break; }
        if (fseeko(out, (off_t)offset, SEEK_SET) || fwrite(buf, 1, n, out) != n) rc = FAILURE;
        fclose(out);
        offset += n;
    }
    free(buf);
    fclose(in);
    return rc;
}

/* Records the three image sizes in the configuration file as "name=value" lines. */
int SetConfigurationFilesizes(const char *file, uint32_t uboot, uint32_t uimage, uint32_t rootfs)
{
    char line[512], tmp[1100];
    snprintf(tmp, sizeof tmp, "%s.new", file);
    FILE *in = fopen(file, "r"), *out = fopen(tmp, "w");
    if (!out) { if (in) fclose(in); return open_status(); }
    if (in) {
        while (fgets(line, sizeof line, in))
            if (strncmp(line, "uboot_size=", 11) && strncmp(line, "uimage_size=", 12) && strncmp(line, "rootfs_size=", 12)) fputs(line, out);
        fclose(in);
    }
    fprintf(out, "uboot_size=0x%x\nuimage_size=0x%x\nrootfs_size=0x%x\n", uboot, uimage, rootfs);
    fclose(out);
    return rename(tmp, file) ? FAILURE : SUCCESS;
}

/* One bit per 4 KiB block of the disk, set when the block holds data (any non-zero byte). */
int BitMapDump_B(const char *dev, const char *bitmap)
{
    int i = resolve(dev);
    if (i < 0) return FAILURE;
    FILE *out = fopen(bitmap, "wb");
    if (!out) return open_status();
    uint64_t size = disk_size(i), blocks = size / 4096;
    uint8_t blk[4096], bits = 0;
    int rc = SUCCESS;
    for (uint64_t b = 0; b < blocks && rc == SUCCESS; b++) {
        rc = rw_disk(i, b * 4096, blk, sizeof blk, 0);
        int used = 0;
        for (size_t k = 0; k < sizeof blk && !used; k++) used = blk[k] != 0;
        if (used) bits |= (uint8_t)(1 << (b & 7));
        if ((b & 7) == 7 || b + 1 == blocks) { fputc(bits, out); bits = 0; }
    }
    fclose(out);
    return rc;
}

/* 009 Disk_Properties: the partition count and disk signature, and entry `partition` (in disk order)
   as a 28-byte PARTITION_INFORMATION: offset u64, size u64, hidden sectors, number, type, boot,
   recognized, rewrite. */
int GetDriveLayOutInformation(const char *dev, uint32_t *count, uint32_t *signature, uint32_t partition, uint8_t *buf)
{
    part_t p[4];
    int i = resolve(dev);
    if (i < 0) return FAILURE;
    int n = partitions(i, p);
    *count = (uint32_t)n;
    *signature = disk_signature(i);
    if (partition >= (uint32_t)n) return SUCCESS;
    memset(buf, 0, 28);
    put64(buf, (uint64_t)p[partition].start * SECTOR);
    put64(buf + 8, (uint64_t)p[partition].count * SECTOR);
    put32(buf + 16, p[partition].start);
    put32(buf + 20, (uint32_t)p[partition].slot);
    buf[24] = p[partition].type;
    buf[25] = p[partition].boot == 0x80;
    buf[26] = 1;
    return SUCCESS;
}

/* ---------- snapshot files (009 Snap Merger) ---------- */

/* A snapshot ".snp" holds an image's changed sectors as a dynamic VHD: a copy of the footer at 0, the
   dynamic header ("cxsparse") where the footer's data offset points (big-endian: table offset at 16,
   table entries at 28, block size at 32), the block allocation table (big-endian sector offsets,
   FFFFFFFF unused), and per allocated block a sector bitmap (set bit, high bit first: sector changed)
   padded to whole sectors, then the block's sectors. Merging copies the changed sectors into the fixed
   VHD's data at the same place. */
static uint32_t be32(const uint8_t *p) { return (uint32_t)p[0] << 24 | p[1] << 16 | p[2] << 8 | p[3]; }
static uint64_t be64(const uint8_t *p) { return (uint64_t)be32(p) << 32 | be32(p + 4); }
typedef struct { uint64_t table; uint32_t entries, block, bitmap; } snap_t;

static int snap_open(const char *file, snap_t *s, uint8_t *hdr)
{
    uint8_t f[SECTOR];
    if (!file || rw_file(file, 0, f, SECTOR, 0) || memcmp(f, "conectix", 8)) return FAILURE;
    if (rw_file(file, be64(f + 16), hdr, 1024, 0) || memcmp(hdr, "cxsparse", 8)) return FAILURE;
    s->table = be64(hdr + 16); s->entries = be32(hdr + 28); s->block = be32(hdr + 32);
    s->bitmap = (s->block / SECTOR / 8 + SECTOR - 1) / SECTOR * SECTOR;
    return s->block ? SUCCESS : FAILURE;
}
static uint32_t snap_entry(const char *file, const snap_t *s, uint32_t index)
{
    uint8_t b[4];
    return index >= s->entries || rw_file(file, s->table + 4ull * index, b, 4, 0) ? 0xFFFFFFFFu : be32(b);
}

/* Offsets in the dynamic header of its fields (VHD_DynamicBuffer); for Footer the caller reads the table's entry count. */
int GetVhdDynamicDiskOffset(int type)
{
    static const int off[18] = {0, 8, 16, 24, 28, 32, 36, 40, 56, 64, 576, 600, 624, 648, 672, 696, 720, 744};
    return type == 18 ? 28 : type >= 0 && type < 18 ? off[type] : 0;
}

/* VhdDataType: 0 footer, 1 and 8 (HeaderFooter) the dynamic header, 6 the table (entries in host order),
   7 sectors of the file at byte offset lba (blocks of them, at least one). */
int GetVhdFileSpecificData(int type, int64_t lba, int blocks, uint8_t *buf, const char *file)
{
    snap_t s;
    uint8_t hdr[1024];
    if (!buf || snap_open(file, &s, hdr)) return FAILURE;
    switch (type) {
    case 0: return rw_file(file, 0, buf, SECTOR, 0);
    case 1: case 8: memcpy(buf, hdr, 1024); return SUCCESS;
    case 6: for (uint32_t k = 0; k < s.entries; k++) put32(buf + 4 * k, snap_entry(file, &s, k)); return SUCCESS;
    case 7: return rw_file(file, (uint64_t)lba, buf, (uint32_t)(blocks > 0 ? blocks : 1) * SECTOR, 0);
    default: return 34;
    }
}

/* Changed sectors of block index (merge: copied into the VHD when vhd is given); returns their count or -1. */
static int snap_block(const char *vhd, const char *snp, uint32_t index)
{
    snap_t s;
    uint8_t hdr[1024], *map, sec[SECTOR];
    uint32_t e;
    int n = 0;
    if (snap_open(snp, &s, hdr)) return -1;
    if ((e = snap_entry(snp, &s, index)) == 0xFFFFFFFFu) return 0;
    map = malloc(s.bitmap);
    if (rw_file(snp, (uint64_t)e * SECTOR, map, s.bitmap, 0)) { free(map); return -1; }
    for (uint32_t k = 0; k < s.block / SECTOR; k++) {
        if (!(map[k / 8] & (0x80 >> (k % 8)))) continue;
        n++;
        if (vhd && (rw_file(snp, (uint64_t)e * SECTOR + s.bitmap + (uint64_t)k * SECTOR, sec, SECTOR, 0) ||
                    rw_file(vhd, (uint64_t)index * s.block + (uint64_t)k * SECTOR, sec, SECTOR, 1))) { n = -1; break; }
    }
    free(map);
    return n;
}
int GetTotalModifiedBlocks(const char *vhd, const char *snp, uint32_t index) { (void)vhd; return snap_block(NULL, snp, index); }
int Merge_Vhd_Snap_One_BlockOfData(const char *vhd, const char *snp, uint32_t index)
{
    return is_fixed_vhd(vhd) && snap_block(vhd, snp, index) >= 0 ? SUCCESS : FAILURE;
}
int Merge_Vhd_Snap_All_BlockOfData(const char *vhd, const char *snp)
{
    snap_t s;
    uint8_t hdr[1024];
    if (!is_fixed_vhd(vhd) || snap_open(snp, &s, hdr)) return FAILURE;
    for (uint32_t k = 0; k < s.entries; k++) if (snap_block(vhd, snp, k) < 0) return FAILURE;
    return SUCCESS;
}
