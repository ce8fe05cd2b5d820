/* Stand-in for the Windows API entry points Dochádzkomer declares (user32, kernel32, shell32,
 * advapi32, gdi32) and for the fingerprint reader library – only the functions its code calls.
 * Built with gcc as libwinapi.so; Mono reaches it through the <dllmap> entries in Dochdzkomer.exe.config.
 * Structures mirror the program's own VB Structure declarations (Integer handles, ANSI strings),
 * as Mono's marshaller lays them out. */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <fnmatch.h>
#include <limits.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define EXPORT __attribute__((visibility("default")))

/* ---------- helpers ---------- */

/* Windows paths from the program: backslashes become slashes, a drive letter is dropped. */
static void unix_path(const char *in, char *out, size_t n)
{
    size_t i = 0;
    if (in[0] && in[1] == ':' && (in[2] == '\\' || in[2] == '/')) in += 2;
    for (; *in && i + 1 < n; in++) out[i++] = (*in == '\\') ? '/' : *in;
    out[i] = 0;
}

/* ---------- kernel32: FindFirstFileA / FindNextFileA / FindClose ---------- */

typedef struct { int32_t dwLowDateTime, dwHighDateTime; } FILETIME_;
typedef struct {
    int32_t dwFileAttributes;
    FILETIME_ ftCreationTime, ftLastAccessTime, ftLastWriteTime;
    int32_t nFileSizeHigh, nFileSizeLow, dwReserved0, dwReserved1;
    char cFileName[260];
    char cAlternate[14];
} WIN32_FIND_DATA_;

#define MAX_FIND 64
static struct { DIR *dir; char path[PATH_MAX]; char pattern[NAME_MAX + 1]; } finds[MAX_FIND];

static void to_filetime(time_t t, FILETIME_ *ft)
{
    /* 100 ns ticks since 1601-01-01 */
    uint64_t v = ((uint64_t)t + 11644473600ULL) * 10000000ULL;
    ft->dwLowDateTime = (int32_t)(v & 0xffffffffu);
    ft->dwHighDateTime = (int32_t)(v >> 32);
}

/* Windows wildcard match, case-insensitive; "*.*" also matches names without a dot. */
static int win_match(const char *pattern, const char *name)
{
    if (strcmp(pattern, "*.*") == 0 || strcmp(pattern, "*") == 0) return 1;
    return fnmatch(pattern, name, FNM_NOESCAPE | FNM_CASEFOLD) == 0;
}

static int next_entry(int i, WIN32_FIND_DATA_ *fd)
{
    struct dirent *de;
    while ((de = readdir(finds[i].dir)) != NULL) {
        if (!win_match(finds[i].pattern, de->d_name)) continue;
        char full[PATH_MAX * 2];
        struct stat st;
        snprintf(full, sizeof full, "%s/%s", finds[i].path, de->d_name);
        memset(fd, 0, sizeof *fd);
        if (stat(full, &st) == 0) {
            if (S_ISDIR(st.st_mode)) fd->dwFileAttributes = 0x10;          /* DIRECTORY */
            else fd->dwFileAttributes = 0x20;                               /* ARCHIVE   */
            if (access(full, W_OK) != 0) fd->dwFileAttributes |= 0x01;      /* READONLY  */
            to_filetime(st.st_ctime, &fd->ftCreationTime);
            to_filetime(st.st_atime, &fd->ftLastAccessTime);
            to_filetime(st.st_mtime, &fd->ftLastWriteTime);
            if (!S_ISDIR(st.st_mode)) {
                fd->nFileSizeHigh = (int32_t)((uint64_t)st.st_size >> 32);
                fd->nFileSizeLow = (int32_t)((uint64_t)st.st_size & 0xffffffffu);
            }
        }
        strncpy(fd->cFileName, de->d_name, sizeof fd->cFileName - 1);
        return 1;
    }
    return 0;
}

EXPORT int32_t FindFirstFileA(const char *lpFileName, WIN32_FIND_DATA_ *fd)
{
    char p[PATH_MAX];
    int i;
    if (!lpFileName) return -1;
    unix_path(lpFileName, p, sizeof p);
    for (i = 0; i < MAX_FIND && finds[i].dir; i++) ;
    if (i == MAX_FIND) return -1;
    char *slash = strrchr(p, '/');
    if (slash) {
        *slash = 0;
        snprintf(finds[i].path, sizeof finds[i].path, "%s", slash == p ? "/" : p);
        snprintf(finds[i].pattern, sizeof finds[i].pattern, "%s", slash + 1);
    } else {
        strcpy(finds[i].path, ".");
        snprintf(finds[i].pattern, sizeof finds[i].pattern, "%s", p);
    }
    if (!finds[i].pattern[0]) return -1;
    finds[i].dir = opendir(finds[i].path);
    if (!finds[i].dir) return -1;
    if (!next_entry(i, fd)) { closedir(finds[i].dir); finds[i].dir = NULL; return -1; }
    return i + 1;
}

EXPORT int32_t FindNextFileA(int32_t h, WIN32_FIND_DATA_ *fd)
{
    if (h < 1 || h > MAX_FIND || !finds[h - 1].dir) return 0;
    return next_entry(h - 1, fd);
}

EXPORT int32_t FindClose(int32_t h)
{
    if (h < 1 || h > MAX_FIND || !finds[h - 1].dir) return 0;
    closedir(finds[h - 1].dir);
    finds[h - 1].dir = NULL;
    return 1;
}

EXPORT void Sleep(int32_t ms)
{
    if (ms > 0) usleep((useconds_t)ms * 1000);
}

/* ---------- shell32: SHFileOperationA (copy) ---------- */

typedef struct {
    int32_t hwnd;
    int32_t wFunc;
    const char *pFrom;
    const char *pTo;
    int16_t fFlags;
    int32_t fAnyOperationsAborted;
    int32_t hNameMappings;
    const char *lpszProgressTitle;
} SHFILEOPSTRUCT_;

static int copy_file(const char *from, const char *to)
{
    char dst[PATH_MAX * 2];
    struct stat st;
    if (stat(to, &st) == 0 && S_ISDIR(st.st_mode)) {
        const char *base = strrchr(from, '/');
        snprintf(dst, sizeof dst, "%s/%s", to, base ? base + 1 : from);
    } else {
        snprintf(dst, sizeof dst, "%s", to);
    }
    FILE *in = fopen(from, "rb");
    if (!in) return 2;                       /* ERROR_FILE_NOT_FOUND */
    FILE *out = fopen(dst, "wb");
    if (!out) { fclose(in); return 5; }      /* ERROR_ACCESS_DENIED */
    char buf[65536];
    size_t n;
    int rc = 0;
    while ((n = fread(buf, 1, sizeof buf, in)) > 0)
        if (fwrite(buf, 1, n, out) != n) { rc = 29; break; }   /* ERROR_WRITE_FAULT */
    if (ferror(in)) rc = 30;                                    /* ERROR_READ_FAULT */
    fclose(in);
    if (fclose(out) != 0 && rc == 0) rc = 29;
    return rc;
}

EXPORT int32_t SHFileOperationA(SHFILEOPSTRUCT_ *op)
{
    char from[PATH_MAX], to[PATH_MAX];
    if (!op || !op->pFrom || !op->pTo) return 87;             /* ERROR_INVALID_PARAMETER */
    op->fAnyOperationsAborted = 0;
    if (op->wFunc != 2) return 120;                           /* ERROR_CALL_NOT_IMPLEMENTED: the program only copies */
    unix_path(op->pFrom, from, sizeof from);
    unix_path(op->pTo, to, sizeof to);
    return copy_file(from, to);
}

EXPORT int32_t Shell_NotifyIconA(int32_t msg, void *data)
{
    (void)msg; (void)data;
    return 1;                                                 /* tray icon: cosmetic */
}

/* ---------- advapi32: computer name from the registry ---------- */

#define HKEY_LOCAL_MACHINE ((int32_t)0x80000002)
#define COMPUTERNAME_KEY 0x434E  /* handle for ...\ComputerName\ComputerName */

EXPORT int32_t RegOpenKeyExA(int32_t hKey, const char *sub, int32_t opt, int32_t sam, int32_t *res)
{
    (void)opt; (void)sam;
    if (hKey == HKEY_LOCAL_MACHINE && sub &&
        strcasecmp(sub, "System\\CurrentControlSet\\Control\\ComputerName\\ComputerName") == 0) {
        if (res) *res = COMPUTERNAME_KEY;
        return 0;
    }
    if (res) *res = 0;
    return 2;                                                 /* ERROR_FILE_NOT_FOUND */
}

EXPORT int32_t RegQueryValueExA(int32_t hKey, const char *name, int32_t reserved, int32_t *type,
                                char *data, int32_t *cb)
{
    (void)reserved;
    if (hKey != COMPUTERNAME_KEY || !name || strcasecmp(name, "ComputerName") != 0) return 2;
    char host[256] = {0};
    if (gethostname(host, sizeof host - 1) != 0) return 2;
    char *dot = strchr(host, '.');
    if (dot) *dot = 0;
    int32_t need = (int32_t)strlen(host) + 1;
    if (type) *type = 1;                                      /* REG_SZ */
    if (!cb) return 87;                                       /* ERROR_INVALID_PARAMETER */
    if (data && *cb < need) { *cb = need; return 234; }       /* ERROR_MORE_DATA */
    if (data) memcpy(data, host, need);
    *cb = need;
    return 0;
}

EXPORT int32_t RegCloseKey(int32_t hKey)
{
    return hKey == COMPUTERNAME_KEY ? 0 : 6;                  /* ERROR_INVALID_HANDLE */
}

/* ---------- user32 / gdi32: window and menu cosmetics ---------- */

EXPORT int32_t SetWindowPos(int32_t h, int32_t after, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t f)
{
    (void)h; (void)after; (void)x; (void)y; (void)cx; (void)cy; (void)f;
    return 1;
}
EXPORT int32_t GetMenu(int32_t hWnd) { (void)hWnd; return 1; }
EXPORT int32_t GetSubMenu(int32_t hMenu, int32_t pos) { (void)hMenu; return pos + 2; }
EXPORT int32_t SetMenuInfo(int32_t hMenu, void *mi) { (void)hMenu; (void)mi; return 1; }
EXPORT int32_t DrawMenuBar(int32_t hWnd) { (void)hWnd; return 1; }
EXPORT int32_t CreateSolidBrush(int32_t color) { return (color & 0xffffff) | 0x1000000; }

/* Key state from the X server's keymap (libX11 loaded at run time). Held down gives -128 (high
 * bit set, as Windows reports it); without a display every key counts as up. Only the keys the
 * program asks about are mapped: letters, digits, Shift, Ctrl. */
typedef void *(*XOpenDisplay_t)(const char *);
typedef int (*XQueryKeymap_t)(void *, char *);
typedef unsigned char (*XKeysymToKeycode_t)(void *, unsigned long);
static void *x_dpy;
static XQueryKeymap_t x_querykeymap;
static XKeysymToKeycode_t x_keysym2keycode;

EXPORT int16_t GetKeyState(int32_t vk)
{
    unsigned long ks;
    if (vk >= 'A' && vk <= 'Z') ks = (unsigned long)(vk + 32);
    else if (vk >= '0' && vk <= '9') ks = (unsigned long)vk;
    else if (vk == 16 || vk == 160) ks = 0xffe1;           /* VK_SHIFT, VK_LSHIFT -> Shift_L   */
    else if (vk == 161) ks = 0xffe2;                       /* VK_RSHIFT           -> Shift_R   */
    else if (vk == 17 || vk == 162) ks = 0xffe3;           /* VK_CONTROL, VK_LCONTROL          */
    else if (vk == 163) ks = 0xffe4;                       /* VK_RCONTROL                      */
    else return 0;
    if (!x_dpy) {
        void *lib = dlopen("libX11.so.6", RTLD_LAZY);
        if (!lib) return 0;
        XOpenDisplay_t open_display = (XOpenDisplay_t)dlsym(lib, "XOpenDisplay");
        x_querykeymap = (XQueryKeymap_t)dlsym(lib, "XQueryKeymap");
        x_keysym2keycode = (XKeysymToKeycode_t)dlsym(lib, "XKeysymToKeycode");
        if (!open_display || !x_querykeymap || !x_keysym2keycode) return 0;
        x_dpy = open_display(NULL);
        if (!x_dpy) return 0;
    }
    char keys[32];
    unsigned char kc = x_keysym2keycode(x_dpy, ks);
    if (!kc) return 0;
    x_querykeymap(x_dpy, keys);
    return (keys[kc / 8] >> (kc % 8)) & 1 ? (int16_t)-128 : 0;
}

/* ---------- fingerprint reader: no device is attached ---------- */

#define FIU_NO_DEVICE 0x80002   /* any nonzero code makes the program take its error path */

EXPORT int32_t FIUStartup(void) { return 0; }
EXPORT int32_t FIUShutdown(void) { return 0; }
EXPORT int32_t FIUAcquireDevice(int32_t *dev, int32_t a, int32_t b, const char *c)
{
    (void)a; (void)b; (void)c;
    if (dev) *dev = 0;          /* no reader found */
    return FIU_NO_DEVICE;
}
EXPORT int32_t FIUClearIndex(int32_t dev, int32_t idx) { (void)dev; (void)idx; return FIU_NO_DEVICE; }
EXPORT int32_t FIURegisterID(int32_t dev, int32_t id, int32_t a, int32_t b) { (void)dev; (void)id; (void)a; (void)b; return FIU_NO_DEVICE; }
EXPORT int32_t FIUQuerySensor(int32_t dev) { (void)dev; return FIU_NO_DEVICE; }
EXPORT int32_t FIUCopyMono(int32_t dev, int32_t buf, int32_t n) { (void)dev; (void)buf; (void)n; return FIU_NO_DEVICE; }
EXPORT int32_t FIUCompareTemplate(int32_t dev, int32_t *score, int32_t idx) { (void)dev; (void)idx; if (score) *score = 0; return FIU_NO_DEVICE; }
EXPORT int32_t FIUConvertMonoToTemplate(int32_t dev, int32_t idx, int32_t n) { (void)dev; (void)idx; (void)n; return FIU_NO_DEVICE; }
EXPORT int32_t FIUReadIndex(int32_t dev, int32_t idx, char *buf) { (void)dev; (void)idx; (void)buf; return FIU_NO_DEVICE; }
