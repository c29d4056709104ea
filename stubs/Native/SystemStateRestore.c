/* Stand-in for the product's native SystemStateRestore.dll, which restores the saved system state
   files of a backup folder onto a Windows drive and cannot run here. RestoreSystemState copies the
   saved hive files "<backup>/Registry Backup/<hive>.bku" (software, sam, system) into the target
   folder as "<target>/<hive>", making the folder if needed. Backslashes count as separators.
   Returns 0 on success, 1 if a hive file cannot be read or written. */
#include <stdio.h>
#include <sys/stat.h>

static void slashes(char *p) { for (; *p; p++) if (*p == '\\') *p = '/'; }

int RestoreSystemState(const char *backupDirectory, const char *destinationDrive, int embeddedMode, int callback)
{
    static const char *hives[] = { "software", "sam", "system" };
    char src[4096], dst[4096], buf[65536];
    (void)embeddedMode; (void)callback;
    snprintf(dst, sizeof dst, "%s", destinationDrive);
    slashes(dst);
    mkdir(dst, 0777);
    for (int i = 0; i < 3; i++) {
        snprintf(src, sizeof src, "%s/Registry Backup/%s.bku", backupDirectory, hives[i]);
        snprintf(dst, sizeof dst, "%s/%s", destinationDrive, hives[i]);
        slashes(src); slashes(dst);
        FILE *in = fopen(src, "rb"), *out = in ? fopen(dst, "wb") : NULL;
        size_t n;
        int ok = out != NULL;
        while (ok && (n = fread(buf, 1, sizeof buf, in)) > 0) ok = fwrite(buf, 1, n, out) == n;
        if (in) fclose(in);
        if (out && fclose(out) != 0) ok = 0;
        if (!ok) return 1;
    }
    return 0;
}
