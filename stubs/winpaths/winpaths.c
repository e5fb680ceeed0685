/* Stand-in for Windows' file names under Mono on Linux: drive letters, backslashes and
 * case-insensitive names, which the program's paths such as "C:\dictations\todo\a.txt" and
 * "c:\Dictations" rely on. Loaded with LD_PRELOAD, it wraps the libc calls Mono's file code uses.
 * A path with a drive part ("C:", any case, at the start or after a '/', as Mono's GetFullPath puts
 * the current directory before it) or with a backslash gets Windows' rules: the drive maps to
 * $WINPATHS_ROOT/c (the letter in lower case), '\' is a separator, each component matches an
 * existing directory entry case-insensitively (keeping the name as given when none exists), and
 * mkdir makes the parents. Other paths, and every path while WINPATHS_ROOT is unset, pass unchanged.
 * Build: gcc -shared -fPIC -O2 -o winpaths.so winpaths.c -ldl */
#define _GNU_SOURCE
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>
#include <utime.h>
#include <sys/time.h>

#define REAL(name) static __typeof__(name) *real_##name; \
    if (!real_##name) real_##name = (__typeof__(name) *)dlsym(RTLD_NEXT, #name)

/* Appends component name (n bytes) to the directory in buf, spelt as the entry that exists there,
 * the exact one first, else one that differs only in case; returns 0 when there is none, -1 when
 * the path grows too long. */
static int append(char *buf, size_t *len, const char *name, size_t n, int scan)
{
    int found = 0;
    if (*len + n + 2 > PATH_MAX) return -1;
    buf[*len] = '\0';
    if (scan) {
        REAL(opendir);
        DIR *d = real_opendir(*len ? buf : "/");
        struct dirent *e;
        while (d && found != 2 && (e = readdir(d)))
            if (strlen(e->d_name) == n && strncasecmp(e->d_name, name, n) == 0) {
                found = strncmp(e->d_name, name, n) == 0 ? 2 : 1;
                memcpy(buf + *len + 1, e->d_name, n);
            }
        if (d) closedir(d);
    }
    buf[(*len)++] = '/';
    if (found != 1) memcpy(buf + *len, name, n);
    *len += n;
    buf[*len] = '\0';
    return found;
}

/* Returns path itself when Windows' rules don't apply, else the Linux path in buf ("" when too long). */
static const char *winpath(const char *path, char *buf, int make_parents)
{
    const char *root = getenv("WINPATHS_ROOT"), *rest = path, *p;
    size_t len = 0, start;
    int drive = 0, scan = 1;
    if (!path || !root || !*root) return path;
    for (p = path; *p; p++)
        if (isalpha((unsigned char)p[0]) && p[1] == ':' && (p == path || p[-1] == '/')
            && (!p[2] || p[2] == '/' || p[2] == '\\'))
            drive = *p, rest = p + 2;
    if (!drive && !strchr(path, '\\')) return path;
    if (drive)
        len = snprintf(buf, PATH_MAX, "%s/%c", root, tolower(drive));
    else if (*path != '/' && *path != '\\')
        len = snprintf(buf, PATH_MAX, ".");
    if (len >= PATH_MAX) return "";
    start = len;
    while (*rest) {
        size_t n = strcspn(rest, "/\\");
        if (n == 2 && rest[0] == '.' && rest[1] == '.' && (drive || len > start)) {
            while (len > start && buf[len - 1] != '/') len--;
            if (len > start) len--;
        } else if (n && !(n == 1 && rest[0] == '.')) {
            if ((scan = append(buf, &len, rest, n, scan)) < 0) return "";
        }
        rest += n + (rest[n] != '\0');
    }
    buf[len] = '\0';
    if (make_parents) {
        REAL(mkdir);
        for (char *s = buf + 1; *s; s++)
            if (*s == '/') { *s = '\0'; real_mkdir(buf, 0777); *s = '/'; }
    }
    return len ? buf : "/";
}

#define MAP(path) char path##_buf[PATH_MAX]; path = winpath(path, path##_buf, 0)

static mode_t mode_arg(int flags, va_list ap)
{
    return (flags & O_CREAT) || (flags & O_TMPFILE) == O_TMPFILE ? va_arg(ap, mode_t) : 0;
}

int open(const char *path, int flags, ...)
{
    va_list ap; va_start(ap, flags); mode_t mode = mode_arg(flags, ap); va_end(ap);
    REAL(open); MAP(path);
    return real_open(path, flags, mode);
}

int open64(const char *path, int flags, ...)
{
    va_list ap; va_start(ap, flags); mode_t mode = mode_arg(flags, ap); va_end(ap);
    REAL(open64); MAP(path);
    return real_open64(path, flags, mode);
}

int stat(const char *restrict path, struct stat *restrict st) { REAL(stat); MAP(path); return real_stat(path, st); }
int lstat(const char *restrict path, struct stat *restrict st) { REAL(lstat); MAP(path); return real_lstat(path, st); }
int stat64(const char *restrict path, struct stat64 *restrict st) { REAL(stat64); MAP(path); return real_stat64(path, st); }
int lstat64(const char *restrict path, struct stat64 *restrict st) { REAL(lstat64); MAP(path); return real_lstat64(path, st); }
int rmdir(const char *path) { REAL(rmdir); MAP(path); return real_rmdir(path); }
int unlink(const char *path) { REAL(unlink); MAP(path); return real_unlink(path); }
int access(const char *path, int mode) { REAL(access); MAP(path); return real_access(path, mode); }
int chmod(const char *path, mode_t mode) { REAL(chmod); MAP(path); return real_chmod(path, mode); }
int utime(const char *path, const struct utimbuf *t) { REAL(utime); MAP(path); return real_utime(path, t); }
int utimes(const char *path, const struct timeval t[2]) { REAL(utimes); MAP(path); return real_utimes(path, t); }
DIR *opendir(const char *path) { REAL(opendir); MAP(path); return real_opendir(path); }
FILE *fopen(const char *restrict path, const char *restrict mode) { REAL(fopen); MAP(path); return real_fopen(path, mode); }
char *realpath(const char *restrict path, char *restrict out) { REAL(realpath); MAP(path); return real_realpath(path, out); }
int rename(const char *from, const char *to) { REAL(rename); MAP(from); MAP(to); return real_rename(from, to); }
int link(const char *from, const char *to) { REAL(link); MAP(from); MAP(to); return real_link(from, to); }

int mkdir(const char *path, mode_t mode)
{
    char buf[PATH_MAX];
    REAL(mkdir);
    return real_mkdir(winpath(path, buf, 1), mode);
}
