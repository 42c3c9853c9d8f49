/*
 * Stand-in for the seven kernel32.dll and Shell32.dll calls that src/Common/Win32api.vb declares,
 * and for the data logger's removable disk, which here is an image file: <letter>.img (E.img for
 * drive E) in the folder that the environment variable LANLALIO_DISKS names.
 *
 * CreateFile opens \\.\E: (the volume) and \\.\PHYSICALDRIVEn (the disk that the WMI stand-in in
 * stubs/System.Management names for drive letter number n, A = 0) as that image. A handle is the
 * image's file descriptor. The signatures follow the Declare statements, not the Windows headers.
 *
 * Built as libShell32.so: Mono finds SHFormatDrive in it by that name, and the kernel32 calls
 * only when it is loaded with LD_PRELOAD (see README.md).
 */
#include <ctype.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/file.h>
#include <unistd.h>

#define INVALID_HANDLE_VALUE ((intptr_t)-1)
#define INVALID_SET_FILE_POINTER ((int32_t)-1)
#define GENERIC_WRITE 0x40000000
#define FSCTL_LOCK_VOLUME 0x90018
#define FSCTL_UNLOCK_VOLUME 0x9001C
#define SHFMT_ERROR (-1)
#define SHFMT_ID_DEFAULT 0xFFFF
#define MAX_HANDLES 1024

enum { OPENED = 1, LOCKED = 2 };
static unsigned char state[MAX_HANDLES];

static int image_path(char letter, char *path, size_t size)
{
    const char *dir = getenv("LANLALIO_DISKS");
    letter = (char)toupper((unsigned char)letter);
    if (dir == NULL || letter < 'A' || letter > 'Z')
        return 0;
    snprintf(path, size, "%s/%c.img", dir, letter);
    return 1;
}

static int is_open(intptr_t h)
{
    return h >= 0 && h < MAX_HANDLES && (state[h] & OPENED);
}

intptr_t CreateFile(const char *name, int32_t access, int32_t share, void *security,
                    uint32_t disposition, uint32_t flags, void *template_file)
{
    char path[4096];
    char letter = 0;
    int number, fd;

    if (strncmp(name, "\\\\.\\", 4) != 0)
        return INVALID_HANDLE_VALUE;
    name += 4;
    if (strncmp(name, "PHYSICALDRIVE", 13) == 0) {
        number = atoi(name + 13);
        if (number >= 0 && number < 26)
            letter = (char)('A' + number);
    } else if (name[0] != '\0' && strcmp(name + 1, ":") == 0) {
        letter = name[0];
    }
    if (!image_path(letter, path, sizeof path))
        return INVALID_HANDLE_VALUE;
    fd = open(path, (access & GENERIC_WRITE) ? O_RDWR : O_RDONLY);
    if (fd < 0)
        return INVALID_HANDLE_VALUE;
    if (fd >= MAX_HANDLES) {
        close(fd);
        return INVALID_HANDLE_VALUE;
    }
    state[fd] = OPENED;
    return fd;
}

int CloseHandle(intptr_t h)
{
    if (!is_open(h))
        return 0;
    state[h] = 0;
    return close((int)h) == 0;
}

/* A volume is locked through its handle; the lock is taken on the image itself, so a second lock
 * of the same image, by this process or another, fails until the first is released or its handle
 * closed. Handles that never lock, such as the physical disk's, do not count. */
int DeviceIoControl(intptr_t h, uint32_t code, void *in, uint32_t in_size, void *out,
                    uint32_t out_size, uint32_t *returned, void *overlapped)
{
    if (!is_open(h))
        return 0;
    if (returned != NULL)
        *returned = 0;
    switch (code) {
    case FSCTL_LOCK_VOLUME:
        if ((state[h] & LOCKED) || flock((int)h, LOCK_EX | LOCK_NB) != 0)
            return 0;
        state[h] |= LOCKED;
        return 1;
    case FSCTL_UNLOCK_VOLUME:
        if (!(state[h] & LOCKED) || flock((int)h, LOCK_UN) != 0)
            return 0;
        state[h] &= ~LOCKED;
        return 1;
    default:
        return 0;
    }
}

int32_t SetFilePointer(intptr_t h, uint32_t distance, int32_t *distance_high, uint32_t method)
{
    off_t position, move;

    if (!is_open(h) || method > 2)
        return INVALID_SET_FILE_POINTER;
    /* Methods 0, 1 and 2 count from the start, the current position and the end, as SEEK_SET,
     * SEEK_CUR and SEEK_END do. As in Windows, without a high part (null) the distance is a
     * signed 32-bit value; with one, the two make a signed 64-bit distance, and the high part of
     * the new position is written back to it. */
    if (distance_high == NULL)
        move = (off_t)(int32_t)distance;
    else
        move = (off_t)(int64_t)(((uint64_t)(uint32_t)*distance_high << 32) | distance);
    position = lseek((int)h, move, (int)method);
    if (position < 0)
        return INVALID_SET_FILE_POINTER;
    if (distance_high != NULL)
        *distance_high = (int32_t)(position >> 32);
    return (int32_t)(uint32_t)position;
}

int ReadFile(intptr_t h, unsigned char *buffer, uint32_t size, uint32_t *done, void *overlapped)
{
    ssize_t n;

    if (!is_open(h))
        return 0;
    n = read((int)h, buffer, size);
    if (n < 0)
        return 0;
    *done = (uint32_t)n;
    return 1;
}

int WriteFile(intptr_t h, const unsigned char *buffer, uint32_t size, uint32_t *done,
              void *overlapped)
{
    ssize_t n;

    if (!is_open(h))
        return 0;
    n = write((int)h, buffer, size);
    if (n < 0)
        return 0;
    *done = (uint32_t)n;
    return 1;
}

/* Formats (clears) the image of drive number drive (A = 0): every byte becomes zero. The default
 * format ID is the only one taken. */
int SHFormatDrive(intptr_t hwnd, int drive, int format_id, int options)
{
    char path[4096];
    off_t size;
    int fd, cleared;

    if (format_id != SHFMT_ID_DEFAULT || drive < 0 || drive >= 26 || !image_path((char)('A' + drive), path, sizeof path))
        return SHFMT_ERROR;
    fd = open(path, O_RDWR);
    if (fd < 0)
        return SHFMT_ERROR;
    size = lseek(fd, 0, SEEK_END);
    cleared = size >= 0 && ftruncate(fd, 0) == 0 && ftruncate(fd, size) == 0;
    close(fd);
    return cleared ? 0 : SHFMT_ERROR;
}
