/*
 * Stands in for Windows when the program runs under Mono on Linux:
 *  - kernel32's GetVolumeInformation (and GetLastError), which Mono finds
 *    in libkernel32.so for Declare ... Lib "kernel32";
 *  - Windows-style paths: preloaded with LD_PRELOAD, it wraps the libc
 *    calls that take a path and turns every '\' into '/' before calling
 *    the real function, so "C:\BrilaLin\bingo\data1" is the folder
 *    "C:/BrilaLin/bingo/data1" under the working folder. mkdir of such a
 *    path also makes its parent folders, like mkdir -p. Names match in any
 *    case, and C:\ paths that Mono shortens to "/..." are found there too;
 *  - a URL started as a program opens in the browser (xdg-open), as
 *    Process.Start of a URL does on Windows.
 *
 * Build:
 *   gcc -shared -fPIC -O2 -o stubs/windows/libkernel32.so stubs/windows/windows.c -ldl
 * Use:
 *   LD_PRELOAD=.../stubs/windows/libkernel32.so LD_LIBRARY_PATH=.../stubs/windows mono ...
 */
#define _GNU_SOURCE
#undef _FORTIFY_SOURCE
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
#include <sys/statvfs.h>
#include <sys/time.h>
#include <unistd.h>
#include <utime.h>

#define EXPORT __attribute__((visibility("default")))

/* ---------------------------------------------------------------- kernel32 */

static __thread int last_error;

static void put_string(char *buf, unsigned int size, const char *s)
{
    if (buf && size > 0)
        snprintf(buf, size, "%s", s);
}

EXPORT int GetVolumeInformationA(const char *root, char *volume_name,
                                 unsigned int volume_name_size,
                                 unsigned int *serial, unsigned int *max_component,
                                 unsigned int *flags, char *fs_name,
                                 unsigned int fs_name_size)
{
    struct statvfs vfs;
    struct stat st;
    unsigned long long id;

    (void)root; /* the volume is the one holding the working folder */
    if (statvfs(".", &vfs) != 0 || stat(".", &st) != 0) {
        last_error = errno;
        return 0;
    }
    id = (unsigned long long)vfs.f_fsid;
    if (id == 0)
        id = (unsigned long long)st.st_dev;
    if (serial)
        *serial = (unsigned int)(id ^ (id >> 32));
    if (max_component)
        *max_component = (unsigned int)vfs.f_namemax;
    if (flags) /* FS_CASE_SENSITIVE | FS_CASE_IS_PRESERVED | FS_UNICODE_STORED_ON_DISK */
        *flags = 0x1 | 0x2 | 0x4;
    put_string(volume_name, volume_name_size, "");
    put_string(fs_name, fs_name_size, "NTFS");
    last_error = 0;
    return 1;
}

EXPORT int GetVolumeInformation(const char *root, char *volume_name,
                                unsigned int volume_name_size,
                                unsigned int *serial, unsigned int *max_component,
                                unsigned int *flags, char *fs_name,
                                unsigned int fs_name_size)
{
    return GetVolumeInformationA(root, volume_name, volume_name_size, serial,
                                 max_component, flags, fs_name, fs_name_size);
}

EXPORT int GetLastError(void)
{
    return last_error;
}

/* ------------------------------------------------------------------- paths */

/* The real function NAME, found once. */
#define REAL(name) \
    static __typeof__(name) *real_##name; \
    if (!real_##name) \
        real_##name = (__typeof__(name) *)dlsym(RTLD_NEXT, #name)

/* Windows names are not case-sensitive: each part of path B that is missing
 * takes the name of an entry of its folder that differs from it only in case. */
static void match_case(char *b)
{
    static int (*real_lstat)(const char *, struct stat *);
    static DIR *(*real_opendir)(const char *);
    struct stat st;
    char dir[PATH_MAX];
    char *p = b, *slash;

    if (!real_lstat) {
        real_lstat = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "lstat");
        real_opendir = (DIR * (*)(const char *)) dlsym(RTLD_NEXT, "opendir");
    }
    if (real_lstat(b, &st) == 0)
        return;
    for (;;) {
        slash = strchr(p, '/');
        if (slash)
            *slash = 0;
        if (*p && real_lstat(b, &st) != 0) {
            size_t n = p == b ? 0 : (size_t)(p - b - 1);
            if (p == b)
                strcpy(dir, ".");
            else {
                memcpy(dir, b, n ? n : 1);
                dir[n ? n : 1] = 0;
            }
            DIR *d = real_opendir(dir);
            struct dirent *e;
            while (d && (e = readdir(d)))
                if (strcasecmp(e->d_name, p) == 0) {
                    memcpy(p, e->d_name, strlen(p));
                    break;
                }
            if (d)
                closedir(d);
        }
        if (!slash)
            break;
        *slash = '/';
        p = slash + 1;
    }
}

/* Path P with '\\' turned into '/' and its case matched, in buffer B.
 * Mono itself opens some Windows paths without their drive ("C:\\X\\p.exe" as
 * "/X/p.exe", as when it starts a program): such a path that is missing is
 * taken under the working folder's "C:", where C:\\ is. Else P itself. */
static const char *fix(const char *p, char *b)
{
    size_t n;
    static int (*real_access)(const char *, int);

    if (!p)
        return p;
    n = strlen(p);
    if (n + 3 >= PATH_MAX)
        return p;
    if (!strchr(p, '\\')) {
        if (p[0] != '/')
            return p;
        if (!real_access)
            real_access = (int (*)(const char *, int))dlsym(RTLD_NEXT, "access");
        if (real_access(p, F_OK) == 0)
            return p;
        snprintf(b, PATH_MAX, "C:%s", p);
        return real_access(b, F_OK) == 0 ? b : p;
    }
    for (size_t i = 0; i <= n; i++)
        b[i] = p[i] == '\\' ? '/' : p[i];
    match_case(b);
    return b;
}

/* Mode argument of open-like calls: only there with O_CREAT or O_TMPFILE. */
#define GET_MODE(flags, mode) \
    do { \
        if ((flags) & (O_CREAT | O_TMPFILE)) { \
            va_list ap; \
            va_start(ap, flags); \
            mode = va_arg(ap, mode_t); \
            va_end(ap); \
        } \
    } while (0)

EXPORT int open(const char *path, int flags, ...)
{
    char b[PATH_MAX];
    mode_t mode = 0;
    REAL(open);
    GET_MODE(flags, mode);
    return real_open(fix(path, b), flags, mode);
}

EXPORT int open64(const char *path, int flags, ...)
{
    char b[PATH_MAX];
    mode_t mode = 0;
    REAL(open64);
    GET_MODE(flags, mode);
    return real_open64(fix(path, b), flags, mode);
}

EXPORT int openat(int dirfd, const char *path, int flags, ...)
{
    char b[PATH_MAX];
    mode_t mode = 0;
    REAL(openat);
    GET_MODE(flags, mode);
    return real_openat(dirfd, fix(path, b), flags, mode);
}

EXPORT int openat64(int dirfd, const char *path, int flags, ...)
{
    char b[PATH_MAX];
    mode_t mode = 0;
    REAL(openat64);
    GET_MODE(flags, mode);
    return real_openat64(dirfd, fix(path, b), flags, mode);
}

int __open_2(const char *path, int flags);
EXPORT int __open_2(const char *path, int flags)
{
    char b[PATH_MAX];
    REAL(__open_2);
    return real___open_2(fix(path, b), flags);
}

EXPORT int creat(const char *path, mode_t mode)
{
    char b[PATH_MAX];
    REAL(creat);
    return real_creat(fix(path, b), mode);
}

EXPORT FILE *fopen(const char *path, const char *m)
{
    char b[PATH_MAX];
    REAL(fopen);
    return real_fopen(fix(path, b), m);
}

EXPORT FILE *fopen64(const char *path, const char *m)
{
    char b[PATH_MAX];
    REAL(fopen64);
    return real_fopen64(fix(path, b), m);
}

/* Functions of one path and one more argument, passed on unchanged. */
#define WRAP1(ret, name, argtype) \
    EXPORT ret name(const char *path, argtype a) \
    { \
        char b[PATH_MAX]; \
        REAL(name); \
        return real_##name(fix(path, b), a); \
    }

WRAP1(int, lstat, struct stat *)
WRAP1(int, stat64, struct stat64 *)
WRAP1(int, lstat64, struct stat64 *)
WRAP1(int, chmod, mode_t)
WRAP1(int, truncate, off_t)
WRAP1(int, utime, const struct utimbuf *)
WRAP1(char *, realpath, char *)

EXPORT int fstatat(int dirfd, const char *path, struct stat *st, int flags)
{
    char b[PATH_MAX];
    REAL(fstatat);
    return real_fstatat(dirfd, fix(path, b), st, flags);
}

EXPORT int statx(int dirfd, const char *path, int flags, unsigned int mask,
                 struct statx *st)
{
    char b[PATH_MAX];
    REAL(statx);
    return real_statx(dirfd, fix(path, b), flags, mask, st);
}

EXPORT int utimes(const char *path, const struct timeval t[2])
{
    char b[PATH_MAX];
    REAL(utimes);
    return real_utimes(fix(path, b), t);
}

EXPORT int lutimes(const char *path, const struct timeval t[2])
{
    char b[PATH_MAX];
    REAL(lutimes);
    return real_lutimes(fix(path, b), t);
}

EXPORT int utimensat(int dirfd, const char *path, const struct timespec t[2], int flags)
{
    char b[PATH_MAX];
    REAL(utimensat);
    return real_utimensat(dirfd, fix(path, b), t, flags);
}

EXPORT ssize_t readlink(const char *path, char *buf, size_t size)
{
    char b[PATH_MAX];
    REAL(readlink);
    return real_readlink(fix(path, b), buf, size);
}

EXPORT int unlink(const char *path)
{
    char b[PATH_MAX];
    REAL(unlink);
    return real_unlink(fix(path, b));
}

EXPORT int rmdir(const char *path)
{
    char b[PATH_MAX];
    REAL(rmdir);
    return real_rmdir(fix(path, b));
}

/* Windows opens a URL given as a program in the default browser; Mono takes it
 * for a file name (relative, so with a folder before it). Such a "program"
 * counts as there, and starting it runs xdg-open with the URL. */
static const char *url_of(const char *path)
{
    const char *u = path ? strstr(path, "://") : NULL;

    if (!u)
        return NULL;
    while (u > path && u[-1] != '/')
        u--;
    return u;
}

static int open_url(const char *path)
{
    char *const args[] = {"xdg-open", (char *)url_of(path), NULL};

    return execvp("xdg-open", args);
}

EXPORT int access(const char *path, int mode)
{
    char b[PATH_MAX];
    REAL(access);
    if (url_of(path))
        return 0;
    return real_access(fix(path, b), mode);
}

EXPORT int stat(const char *path, struct stat *st)
{
    char b[PATH_MAX];
    REAL(stat);
    if (url_of(path)) {
        memset(st, 0, sizeof *st);
        st->st_mode = S_IFREG | 0755;
        return 0;
    }
    return real_stat(fix(path, b), st);
}

EXPORT int execve(const char *path, char *const argv[], char *const envp[])
{
    char b[PATH_MAX];
    REAL(execve);
    if (url_of(path))
        return open_url(path);
    return real_execve(fix(path, b), argv, envp);
}

EXPORT int execv(const char *path, char *const argv[])
{
    char b[PATH_MAX];
    REAL(execv);
    if (url_of(path))
        return open_url(path);
    return real_execv(fix(path, b), argv);
}

EXPORT int execvp(const char *file, char *const argv[])
{
    char b[PATH_MAX];
    REAL(execvp);
    return real_execvp(fix(file, b), argv);
}

EXPORT int chdir(const char *path)
{
    char b[PATH_MAX];
    REAL(chdir);
    return real_chdir(fix(path, b));
}

EXPORT DIR *opendir(const char *path)
{
    char b[PATH_MAX];
    REAL(opendir);
    return real_opendir(fix(path, b));
}

/* Functions of two paths. */
#define WRAP2(name) \
    EXPORT int name(const char *from, const char *to) \
    { \
        char b1[PATH_MAX], b2[PATH_MAX]; \
        REAL(name); \
        return real_##name(fix(from, b1), fix(to, b2)); \
    }

WRAP2(rename)
WRAP2(link)
WRAP2(symlink)

/* A Windows path is made with its parent folders, as Windows' CreateDirectory
   would find them there: Mono asks for "C:\a\b" as one name. */
EXPORT int mkdir(const char *path, mode_t mode)
{
    char b[PATH_MAX];
    const char *p = fix(path, b);
    REAL(mkdir);
    if (p == b) {
        for (char *s = b + 1; *s; s++) {
            if (*s == '/' && s[-1] != '/') {
                *s = '\0';
                real_mkdir(b, mode | S_IWUSR | S_IXUSR);
                *s = '/';
            }
        }
    }
    return real_mkdir(p, mode);
}
