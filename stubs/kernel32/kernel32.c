/* Stand-in for the Windows kernel32.dll that 校对小助手 calls, for Linux under Mono.
 * Built into libkernel32.so (see README). On LD_LIBRARY_PATH it gives GetLogicalDriveStringsA,
 * which reports one drive, C:\, the Linux root. Loaded with LD_PRELOAD it also applies Windows
 * path rules to the C library's file calls: '\' separates folders, and "X:\" (wherever it stands,
 * as Mono prefixes relative names with the current folder) starts again at the root; and, as Windows
 * has no execute bit, a *.exe file that exists may be run (Mono starts a program only if it may). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <dirent.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <unistd.h>

int GetLogicalDriveStringsA(int length, char *buffer)
{
    static const char drives[] = "C:\\\0";
    if (length < (int)sizeof drives)
        return sizeof drives;
    memcpy(buffer, drives, sizeof drives);
    return sizeof drives - 1;
}

/* Rewrites a Windows-style path into buf; returns the path to use. */
static const char *winpath(const char *path, char *buf)
{
    if (path == NULL || strchr(path, '\\') == NULL)
        return path;
    const char *start = path;
    for (const char *p = path; p[0] && p[1] && p[2]; p++)
        if (p[1] == ':' && p[2] == '\\' && ((p[0] >= 'A' && p[0] <= 'Z') || (p[0] >= 'a' && p[0] <= 'z'))
            && (p == path || p[-1] == '/' || p[-1] == '\\'))
            start = p + 2;
    size_t n = strlen(start);
    if (n >= PATH_MAX)
        n = PATH_MAX - 1;
    for (size_t i = 0; i < n; i++)
        buf[i] = start[i] == '\\' ? '/' : start[i];
    buf[n] = 0;
    return buf;
}

#define REAL(name) static __typeof__(name) *real; if (!real) real = (__typeof__(name) *)dlsym(RTLD_NEXT, #name)
#define PATH1(ret, name, params, args)                \
    ret name params                                   \
    {                                                 \
        char b1[PATH_MAX];                            \
        REAL(name);                                   \
        path = winpath(path, b1);                     \
        return real args;                             \
    }

PATH1(int, stat, (const char *path, struct stat *st), (path, st))
PATH1(int, lstat, (const char *path, struct stat *st), (path, st))
PATH1(int, stat64, (const char *path, struct stat64 *st), (path, st))
PATH1(int, lstat64, (const char *path, struct stat64 *st), (path, st))
PATH1(int, __xstat, (int v, const char *path, struct stat *st), (v, path, st))
PATH1(int, __lxstat, (int v, const char *path, struct stat *st), (v, path, st))
PATH1(int, __xstat64, (int v, const char *path, struct stat64 *st), (v, path, st))
PATH1(int, __lxstat64, (int v, const char *path, struct stat64 *st), (v, path, st))
PATH1(int, fstatat, (int fd, const char *path, struct stat *st, int flag), (fd, path, st, flag))
PATH1(int, fstatat64, (int fd, const char *path, struct stat64 *st, int flag), (fd, path, st, flag))
PATH1(int, statx, (int fd, const char *path, int flag, unsigned int mask, struct statx *st), (fd, path, flag, mask, st))

static int exe_mode(const char *path, int mode)
{
    size_t n = strlen(path);
    return n > 4 && strcasecmp(path + n - 4, ".exe") == 0 ? (mode & ~X_OK) | F_OK : mode;
}

PATH1(int, access, (const char *path, int mode), (path, exe_mode(path, mode)))
PATH1(int, faccessat, (int fd, const char *path, int mode, int flag), (fd, path, exe_mode(path, mode), flag))
PATH1(int, mkdir, (const char *path, mode_t mode), (path, mode))
PATH1(int, rmdir, (const char *path), (path))
PATH1(int, unlink, (const char *path), (path))
PATH1(int, chdir, (const char *path), (path))
PATH1(int, chmod, (const char *path, mode_t mode), (path, mode))
PATH1(DIR *, opendir, (const char *path), (path))
PATH1(char *, realpath, (const char *path, char *resolved), (path, resolved))
PATH1(FILE *, fopen, (const char *path, const char *mode), (path, mode))
PATH1(FILE *, fopen64, (const char *path, const char *mode), (path, mode))

int rename(const char *from, const char *to)
{
    char b1[PATH_MAX], b2[PATH_MAX];
    REAL(rename);
    return real(winpath(from, b1), winpath(to, b2));
}

int link(const char *from, const char *to)
{
    char b1[PATH_MAX], b2[PATH_MAX];
    REAL(link);
    return real(winpath(from, b1), winpath(to, b2));
}

#define OPEN(name, params, args)                      \
    int name params                                   \
    {                                                 \
        char b1[PATH_MAX];                            \
        mode_t mode = 0;                              \
        if ((flags & O_CREAT) || (flags & __O_TMPFILE) == __O_TMPFILE) { \
            va_list ap;                               \
            va_start(ap, flags);                      \
            mode = va_arg(ap, mode_t);                \
            va_end(ap);                               \
        }                                             \
        REAL(name);                                   \
        path = winpath(path, b1);                     \
        return real args;                             \
    }

OPEN(open, (const char *path, int flags, ...), (path, flags, mode))
OPEN(open64, (const char *path, int flags, ...), (path, flags, mode))
OPEN(openat, (int fd, const char *path, int flags, ...), (fd, path, flags, mode))
OPEN(openat64, (int fd, const char *path, int flags, ...), (fd, path, flags, mode))
