/*
 * Stand-in for the Windows functions the VB programs P/Invoke (Windows DLLs are not available under Mono on Linux):
 *   shell32  ShellExecuteA             - opens a file or address with the desktop's opener (xdg-open), prints a
 *                                        file on the default printer (lp, CUPS); answers as Windows does (>32 on success)
 *   user32   GetDesktopWindow          - the desktop (root) window of the X display
 *   wininet  InternetGetConnectedState - whether a network connection is up (a LAN connection counts)
 *   wininet  InternetAutodial          - no dialer here: succeeds when a connection is already up
 * Mono finds this library through the <dllmap> lines of each program's .config (see dllmap.config.txt).
 * Build: gcc -shared -fPIC -O2 -o stubs/win32/libwin32.so stubs/win32/win32.c
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <ifaddrs.h>
#include <net/if.h>
#include <signal.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/socket.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <sys/wait.h>
#include <time.h>
#include <unistd.h>

/* ShellExecute answers (winerror.h / shellapi.h) */
#define SE_SUCCESS              42   /* any value > 32 means success; Windows gives 42 */
#define SE_ERR_FNF              2    /* ERROR_FILE_NOT_FOUND */
#define SE_ERR_PNF              3    /* ERROR_PATH_NOT_FOUND */
#define SE_ERR_OOM              8    /* not enough memory */
#define SE_ERR_NOASSOC          31   /* no application associated with the file (or the verb) */

/* InternetGetConnectedState flags (wininet.h) */
#define INTERNET_CONNECTION_MODEM 0x01
#define INTERNET_CONNECTION_LAN   0x02
#define INTERNET_CONNECTION_PROXY 0x04

/* How long ShellExecuteA waits for the opener to fail before taking the launch as done (ms). */
#define LAUNCH_WAIT_MS 2000

static int is_url(const char *s)
{
    /* a scheme of two or more letters before ':' (a single letter is a drive, C:\...) */
    const char *p = s;
    while (*p && (isalnum((unsigned char)*p) || *p == '+' || *p == '-' || *p == '.')) p++;
    return *p == ':' && p - s >= 2 && isalpha((unsigned char)s[0]);
}

/* A Windows path as the program wrote it: the literal name when it exists (the program's own file calls made it),
   else drive letter dropped and backslashes turned to slashes. */
static char *unix_path(const char *win)
{
    struct stat st;
    char *out, *p;
    if (win == NULL) return NULL;
    if (stat(win, &st) == 0) return strdup(win);
    if (isalpha((unsigned char)win[0]) && win[1] == ':') win += 2;
    out = strdup(win);
    if (out == NULL) return NULL;
    for (p = out; *p; p++) if (*p == '\\') *p = '/';
    return out;
}

static int parent_exists(const char *path)
{
    struct stat st;
    char *copy = strdup(path), *slash;
    int ok = 1;
    if (copy == NULL) return 1;
    slash = strrchr(copy, '/');
    if (slash != NULL && slash != copy) {
        *slash = 0;
        ok = stat(copy, &st) == 0 && S_ISDIR(st.st_mode);
    }
    free(copy);
    return ok;
}

/* Runs argv (searched on PATH) in dir, detached from the caller. Returns the program's exit code when it ends
   within LAUNCH_WAIT_MS, 0 when it is still running then (launched), 127 when it could not be started. */
static int launch(char *const argv[], const char *dir)
{
    int fds[2], result = 127;
    pid_t mid;
    if (pipe(fds) != 0) return 127;
    mid = fork();
    if (mid < 0) { close(fds[0]); close(fds[1]); return 127; }
    if (mid == 0) {
        /* middle process: own session, default signal handling, waits a little for the opener */
        struct sigaction sa;
        sigset_t none;
        pid_t child;
        int status, code = 0, waited = 0;
        memset(&sa, 0, sizeof sa);
        sa.sa_handler = SIG_DFL;
        sigaction(SIGCHLD, &sa, NULL);
        sigemptyset(&none);
        sigprocmask(SIG_SETMASK, &none, NULL);
        close(fds[0]);
        setsid();
        child = fork();
        if (child == 0) {
            /* the opened program has no console of the caller's, as on Windows */
            int devnull = open("/dev/null", O_RDWR);
            if (devnull >= 0) { dup2(devnull, 0); dup2(devnull, 1); close(devnull); }
            /* nor the caller's other files (Windows hands none on to the opened program) */
            if (close_range(3, ~0U, 0) != 0) { int fd; for (fd = 3; fd < 4096; fd++) close(fd); }
            if (dir != NULL && *dir) { if (chdir(dir) != 0) { /* Windows goes on without the folder */ } }
            execvp(argv[0], argv);
            _exit(127);
        }
        if (child < 0) code = 127;
        else {
            for (;;) {
                pid_t r = waitpid(child, &status, WNOHANG);
                if (r == child) { code = WIFEXITED(status) ? WEXITSTATUS(status) : 1; break; }
                if (r < 0 && errno != EINTR) { code = 0; break; }
                if (waited >= LAUNCH_WAIT_MS) { code = 0; break; }
                struct timespec ts = { 0, 50 * 1000000L };
                nanosleep(&ts, NULL);
                waited += 50;
            }
        }
        if (write(fds[1], &code, sizeof code) != sizeof code) { /* parent reads 127 */ }
        _exit(0);
    }
    close(fds[1]);
    while (read(fds[0], &result, sizeof result) < 0 && errno == EINTR) { }
    close(fds[0]);
    while (waitpid(mid, NULL, 0) < 0 && errno == EINTR) { }
    return result;
}

/* HINSTANCE ShellExecuteA(HWND hwnd, LPCSTR lpOperation, LPCSTR lpFile, LPCSTR lpParameters, LPCSTR lpDirectory,
   INT nShowCmd). The window handle and show state are the desktop's business here; parameters go to programs only,
   and the documents the code opens take none. */
intptr_t ShellExecuteA(void *hwnd, const char *operation, const char *file, const char *parameters,
                       const char *directory, int show)
{
    const char *verb = (operation == NULL || *operation == 0) ? "open" : operation;
    char *path, *dir = NULL;
    struct stat st;
    int code;
    (void)hwnd; (void)parameters; (void)show;

    if (file == NULL || *file == 0) return SE_ERR_FNF;
    if (directory != NULL && *directory) dir = unix_path(directory);

    if (is_url(file)) {
        if (strcasecmp(verb, "open") != 0) { free(dir); return SE_ERR_NOASSOC; }
        char *argv[] = { "xdg-open", (char *)file, NULL };
        code = launch(argv, dir);
        free(dir);
        return code == 0 ? SE_SUCCESS : SE_ERR_NOASSOC;
    }

    path = unix_path(file);
    if (path == NULL) { free(dir); return SE_ERR_OOM; }
    if (stat(path, &st) != 0) {
        code = parent_exists(path) ? SE_ERR_FNF : SE_ERR_PNF;
        free(path); free(dir);
        return code;
    }

    if (strcasecmp(verb, "open") == 0 || strcasecmp(verb, "edit") == 0 || strcasecmp(verb, "explore") == 0) {
        char *argv[] = { "xdg-open", path, NULL };
        code = launch(argv, dir);
        /* xdg-open: 2 file not found, 3 no tool/application for it, 4 the application failed */
        code = code == 0 ? SE_SUCCESS : code == 2 ? SE_ERR_FNF : SE_ERR_NOASSOC;
    } else if (strcasecmp(verb, "print") == 0 && S_ISREG(st.st_mode)) {
        /* the print verb sends the document to the default printer */
        char *argv[] = { "lp", "-s", path, NULL };
        code = launch(argv, dir);
        code = code == 0 ? SE_SUCCESS : SE_ERR_NOASSOC;
    } else {
        code = SE_ERR_NOASSOC;
    }
    free(path); free(dir);
    return code;
}

/* X11 entry points, loaded when first needed so the library builds and loads without the X headers */
typedef void *(*XOpenDisplay_t)(const char *);
typedef unsigned long (*XDefaultRootWindow_t)(void *);

/* HWND GetDesktopWindow(void): the root window of the display ($DISPLAY); 0 when there is no display. */
intptr_t GetDesktopWindow(void)
{
    static void *display;
    static XDefaultRootWindow_t root_window;
    if (display == NULL) {
        void *x11 = dlopen("libX11.so.6", RTLD_LAZY | RTLD_LOCAL);
        XOpenDisplay_t open_display;
        if (x11 == NULL) return 0;
        open_display = (XOpenDisplay_t)dlsym(x11, "XOpenDisplay");
        root_window = (XDefaultRootWindow_t)dlsym(x11, "XDefaultRootWindow");
        if (open_display == NULL || root_window == NULL) return 0;
        display = open_display(NULL);
        if (display == NULL) return 0;
    }
    return (intptr_t)root_window(display);
}

/* The connection types up now: an interface that is up and running, not loopback, with an address. */
static uint32_t connection_flags(void)
{
    struct ifaddrs *list, *ifa;
    uint32_t flags = 0;
    const char *proxy;
    if (getifaddrs(&list) != 0) return 0;
    for (ifa = list; ifa != NULL; ifa = ifa->ifa_next) {
        if (ifa->ifa_addr == NULL) continue;
        if (ifa->ifa_addr->sa_family != AF_INET && ifa->ifa_addr->sa_family != AF_INET6) continue;
        if ((ifa->ifa_flags & IFF_UP) == 0 || (ifa->ifa_flags & IFF_RUNNING) == 0) continue;
        if (ifa->ifa_flags & IFF_LOOPBACK) continue;
        if ((ifa->ifa_flags & IFF_POINTOPOINT) && strncmp(ifa->ifa_name, "ppp", 3) == 0)
            flags |= INTERNET_CONNECTION_MODEM;
        else
            flags |= INTERNET_CONNECTION_LAN;
    }
    freeifaddrs(list);
    proxy = getenv("http_proxy");
    if (proxy == NULL || *proxy == 0) proxy = getenv("HTTP_PROXY");
    if (flags != 0 && proxy != NULL && *proxy) flags |= INTERNET_CONNECTION_PROXY;
    return flags;
}

/* BOOL InternetGetConnectedState(LPDWORD lpdwFlags, DWORD dwReserved) */
int InternetGetConnectedState(uint32_t *flags_out, uint32_t reserved)
{
    uint32_t flags = connection_flags();
    (void)reserved;
    if (flags_out != NULL) *flags_out = flags;
    return (flags & (INTERNET_CONNECTION_LAN | INTERNET_CONNECTION_MODEM)) != 0;
}

/* BOOL InternetAutodial(DWORD dwFlags, HWND hwndParent): a connection already up needs no dialling; there is no
   dial-up connection to start here, so without one it fails. */
int InternetAutodial(uint32_t flags, void *parent)
{
    (void)flags; (void)parent;
    return (connection_flags() & (INTERNET_CONNECTION_LAN | INTERNET_CONNECTION_MODEM)) != 0;
}
