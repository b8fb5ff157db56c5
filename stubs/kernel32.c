/* Stand-in for kernel32.dll on Linux, used by 061_DriveType under Mono.
   GetDriveType looks the path up in /proc/self/mounts: a path that is not a mount
   point has no root directory, else the mount's file system type gives the kind. */
#include <stdio.h>
#include <string.h>

#define DRIVE_NO_ROOT_DIR 1
#define DRIVE_FIXED 3
#define DRIVE_REMOTE 4
#define DRIVE_CDROM 5
#define DRIVE_RAMDISK 6

/* Undoes the octal escapes (\040 for a space) that /proc/self/mounts writes. */
static void unescape(char *s)
{
    char *out = s;
    while (*s) {
        if (s[0] == '\\' && s[1] >= '0' && s[1] <= '7' && s[2] && s[3]) {
            *out++ = (char)((s[1] - '0') * 64 + (s[2] - '0') * 8 + (s[3] - '0'));
            s += 4;
        } else {
            *out++ = *s++;
        }
    }
    *out = '\0';
}

unsigned int GetDriveType(const char *root)
{
    char path[4096], dir[4096], type[256], found[256] = "";
    size_t n;
    FILE *mounts;

    if (root == NULL || strlen(root) >= sizeof path)
        return DRIVE_NO_ROOT_DIR;
    strcpy(path, root);
    n = strlen(path);
    while (n > 1 && path[n - 1] == '/')
        path[--n] = '\0';

    mounts = fopen("/proc/self/mounts", "r");
    if (mounts == NULL)
        return DRIVE_NO_ROOT_DIR;
    /* A later line for the same mount point lies over the earlier ones. */
    while (fscanf(mounts, "%*s %4095s %255s %*[^\n]", dir, type) == 2) {
        unescape(dir);
        if (strcmp(dir, path) == 0)
            strcpy(found, type);
    }
    fclose(mounts);

    if (found[0] == '\0')
        return DRIVE_NO_ROOT_DIR;
    if (strcmp(found, "tmpfs") == 0 || strcmp(found, "ramfs") == 0)
        return DRIVE_RAMDISK;
    if (strncmp(found, "nfs", 3) == 0 || strcmp(found, "cifs") == 0 || strncmp(found, "smb", 3) == 0)
        return DRIVE_REMOTE;
    if (strcmp(found, "iso9660") == 0 || strcmp(found, "udf") == 0)
        return DRIVE_CDROM;
    return DRIVE_FIXED;
}
