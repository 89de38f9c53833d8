/* Stand-in for Windows path rules under Mono on Linux (what MONO_IOMAP=all did in older Mono;
   Mono 6.8 ignores it). Loaded with LD_PRELOAD, it lets PL2260+ keep its Windows-style paths:
   a backslash is taken as "/", and a name that does not exist in that case is matched without
   regard to case (e.g. "bin\LogicpakLogic.csv" opens bin/LogicPakLogic.csv, "/DEV/TTYS0" opens
   /dev/ttyS0). Paths that exist as written are passed on unchanged. */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/time.h>
#include <unistd.h>
#include <utime.h>

#define REAL(name) static __typeof__(name) *real_##name; \
    if (!real_##name) real_##name = (__typeof__(name) *)dlsym(RTLD_NEXT, #name)

static int exists(const char *p)
{
    REAL(lstat);
    struct stat st;
    return real_lstat(p, &st) == 0;
}

/* Returns path itself when it exists or has nothing to map, else the mapped copy in buf. */
static const char *map(const char *path, char *buf)
{
    REAL(opendir);
    if (!path || !*path || strlen(path) >= PATH_MAX) return path;
    if (!strchr(path, '\\') && exists(path)) return path;
    char flat[PATH_MAX];
    strcpy(flat, path);
    for (char *c = flat; *c; c++) if (*c == '\\') *c = '/';
    if (exists(flat)) { strcpy(buf, flat); return buf; }
    size_t len = 0;
    buf[0] = 0;
    if (flat[0] == '/') { strcpy(buf, "/"); len = 1; }
    char *save, *part = strtok_r(flat, "/", &save);
    while (part) {
        char *next = strtok_r(NULL, "/", &save);
        size_t plen = strlen(part);
        if (len + plen + 2 >= PATH_MAX) return path;
        strcpy(buf + len, part);
        if (!exists(buf)) {
            buf[len] = 0;
            DIR *d = real_opendir(len ? buf : ".");
            if (d) {
                struct dirent *de;
                while ((de = readdir(d)))
                    if (strcasecmp(de->d_name, part) == 0) { part = de->d_name; break; }
                strcpy(buf + len, part);
                closedir(d);
            } else {
                strcpy(buf + len, part);
            }
        }
        len = strlen(buf);
        if (next) { buf[len++] = '/'; buf[len] = 0; }
        part = next;
    }
    return buf;
}

int open(const char *p, int flags, ...)
{
    REAL(open); char b[PATH_MAX]; mode_t m = 0; va_list ap;
    va_start(ap, flags); if (flags & (O_CREAT | O_TMPFILE)) m = va_arg(ap, mode_t); va_end(ap);
    return real_open(map(p, b), flags, m);
}
int open64(const char *p, int flags, ...)
{
    REAL(open64); char b[PATH_MAX]; mode_t m = 0; va_list ap;
    va_start(ap, flags); if (flags & (O_CREAT | O_TMPFILE)) m = va_arg(ap, mode_t); va_end(ap);
    return real_open64(map(p, b), flags, m);
}
FILE *fopen(const char *p, const char *mode) { REAL(fopen); char b[PATH_MAX]; return real_fopen(map(p, b), mode); }
FILE *fopen64(const char *p, const char *mode) { REAL(fopen64); char b[PATH_MAX]; return real_fopen64(map(p, b), mode); }
int stat(const char *p, struct stat *s) { REAL(stat); char b[PATH_MAX]; return real_stat(map(p, b), s); }
int lstat(const char *p, struct stat *s) { REAL(lstat); char b[PATH_MAX]; return real_lstat(map(p, b), s); }
int access(const char *p, int m) { REAL(access); char b[PATH_MAX]; return real_access(map(p, b), m); }
int chdir(const char *p) { REAL(chdir); char b[PATH_MAX]; return real_chdir(map(p, b)); }
int chmod(const char *p, mode_t m) { REAL(chmod); char b[PATH_MAX]; return real_chmod(map(p, b), m); }
int mkdir(const char *p, mode_t m) { REAL(mkdir); char b[PATH_MAX]; return real_mkdir(map(p, b), m); }
int rmdir(const char *p) { REAL(rmdir); char b[PATH_MAX]; return real_rmdir(map(p, b)); }
int unlink(const char *p) { REAL(unlink); char b[PATH_MAX]; return real_unlink(map(p, b)); }
DIR *opendir(const char *p) { REAL(opendir); char b[PATH_MAX]; return real_opendir(map(p, b)); }
ssize_t readlink(const char *p, char *o, size_t n) { REAL(readlink); char b[PATH_MAX]; return real_readlink(map(p, b), o, n); }
int utime(const char *p, const struct utimbuf *t) { REAL(utime); char b[PATH_MAX]; return real_utime(map(p, b), t); }
int utimes(const char *p, const struct timeval t[2]) { REAL(utimes); char b[PATH_MAX]; return real_utimes(map(p, b), t); }
int rename(const char *o, const char *n)
{
    REAL(rename); char b1[PATH_MAX], b2[PATH_MAX];
    return real_rename(map(o, b1), map(n, b2));
}
