/* STAND-IN for the Windows folder change notification calls of kernel32 that the engine declares
 * (Service modGlobal.vb) and uses to watch a monitor task's folder (clsJob.MonitorPrep):
 *   HANDLE FindFirstChangeNotificationA(LPCSTR path, BOOL watchSubtree, DWORD filter)
 *   BOOL   FindNextChangeNotification(HANDLE h)
 *   BOOL   FindCloseChangeNotification(HANDLE h)
 *   DWORD  WaitForSingleObject(HANDLE h, DWORD milliseconds)
 * The notification is real, done with Linux inotify: the handle is an inotify descriptor watching
 * the folder (and, when asked, every sub-folder, including ones created later). Like on Windows,
 * the handle is signalled once a change has happened and stays signalled until
 * FindNextChangeNotification re-arms it. WaitForSingleObject only waits on these handles.
 */
#define _GNU_SOURCE
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <stdio.h>
#include <unistd.h>
#include <dirent.h>
#include <poll.h>
#include <errno.h>
#include <pthread.h>
#include <limits.h>
#include <sys/stat.h>
#include <sys/inotify.h>

#define INVALID_HANDLE_VALUE (-1)
#define WAIT_OBJECT_0 0u
#define WAIT_TIMEOUT 0x102u
#define WAIT_FAILED 0xFFFFFFFFu
#define INFINITE 0xFFFFFFFFu

#define FILE_NOTIFY_CHANGE_FILE_NAME   0x001
#define FILE_NOTIFY_CHANGE_DIR_NAME    0x002

/* One watched folder tree: the inotify descriptor (the handle) and the folder of each watch. */
typedef struct watcher {
    int fd;
    int subtree;
    uint32_t mask;
    int nwatch;
    int *wd;
    char **path;
    struct watcher *next;
} watcher;

static watcher *g_watchers = NULL;
static pthread_mutex_t g_lock = PTHREAD_MUTEX_INITIALIZER;

static uint32_t mask_for(uint32_t filter)
{
    uint32_t m = 0;
    if (filter & (FILE_NOTIFY_CHANGE_FILE_NAME | FILE_NOTIFY_CHANGE_DIR_NAME))
        m |= IN_DELETE | IN_MOVED_FROM;
    /* New names, and new sub-folders that must be seen to be watched in turn. */
    return m | IN_CREATE | IN_MOVED_TO;
}

static watcher *find_watcher(int fd)
{
    watcher *w;
    for (w = g_watchers; w; w = w->next)
        if (w->fd == fd) return w;
    return NULL;
}

static void add_watch(watcher *w, const char *dir)
{
    int wd = inotify_add_watch(w->fd, dir, w->mask | IN_ONLYDIR);
    if (wd < 0) return;
    for (int i = 0; i < w->nwatch; i++)
        if (w->wd[i] == wd) return; /* already watched */
    w->wd = realloc(w->wd, sizeof(int) * (w->nwatch + 1));
    w->path = realloc(w->path, sizeof(char *) * (w->nwatch + 1));
    w->wd[w->nwatch] = wd;
    w->path[w->nwatch] = strdup(dir);
    w->nwatch++;

    if (!w->subtree) return;
    DIR *d = opendir(dir);
    if (!d) return;
    struct dirent *e;
    while ((e = readdir(d)) != NULL) {
        if (strcmp(e->d_name, ".") == 0 || strcmp(e->d_name, "..") == 0) continue;
        char sub[PATH_MAX];
        struct stat st;
        snprintf(sub, sizeof sub, "%s/%s", dir, e->d_name);
        if (stat(sub, &st) == 0 && S_ISDIR(st.st_mode)) add_watch(w, sub);
    }
    closedir(d);
}

static const char *path_of(watcher *w, int wd)
{
    for (int i = 0; i < w->nwatch; i++)
        if (w->wd[i] == wd) return w->path[i];
    return NULL;
}

int FindFirstChangeNotificationA(const char *lpPathName, int bWatchSubtree, uint32_t dwNotifyFilter)
{
    struct stat st;
    if (lpPathName == NULL || stat(lpPathName, &st) != 0 || !S_ISDIR(st.st_mode))
        return INVALID_HANDLE_VALUE;
    int fd = inotify_init1(IN_NONBLOCK | IN_CLOEXEC);
    if (fd < 0) return INVALID_HANDLE_VALUE;

    watcher *w = calloc(1, sizeof *w);
    w->fd = fd;
    w->subtree = bWatchSubtree != 0;
    w->mask = mask_for(dwNotifyFilter);

    char dir[PATH_MAX];
    snprintf(dir, sizeof dir, "%s", lpPathName);
    size_t n = strlen(dir);
    while (n > 1 && dir[n - 1] == '/') dir[--n] = '\0';
    add_watch(w, dir);
    if (w->nwatch == 0) {
        close(fd);
        free(w);
        return INVALID_HANDLE_VALUE;
    }
    pthread_mutex_lock(&g_lock);
    w->next = g_watchers;
    g_watchers = w;
    pthread_mutex_unlock(&g_lock);
    return fd;
}

/* Re-arms the handle: the changes seen so far are consumed (new sub-folders get watched). */
int FindNextChangeNotification(int hChangeHandle)
{
    pthread_mutex_lock(&g_lock);
    watcher *w = find_watcher(hChangeHandle);
    if (!w) {
        pthread_mutex_unlock(&g_lock);
        return 0;
    }
    char buf[16384] __attribute__((aligned(__alignof__(struct inotify_event))));
    for (;;) {
        ssize_t len = read(w->fd, buf, sizeof buf);
        if (len <= 0) break;
        for (char *p = buf; p < buf + len;) {
            struct inotify_event *ev = (struct inotify_event *)p;
            if (w->subtree && (ev->mask & IN_ISDIR) && (ev->mask & (IN_CREATE | IN_MOVED_TO)) && ev->len > 0) {
                const char *parent = path_of(w, ev->wd);
                if (parent) {
                    char sub[PATH_MAX];
                    snprintf(sub, sizeof sub, "%s/%s", parent, ev->name);
                    add_watch(w, sub);
                }
            }
            p += sizeof(struct inotify_event) + ev->len;
        }
    }
    pthread_mutex_unlock(&g_lock);
    return 1;
}

int FindCloseChangeNotification(int hChangeHandle)
{
    pthread_mutex_lock(&g_lock);
    watcher **pw = &g_watchers;
    while (*pw && (*pw)->fd != hChangeHandle) pw = &(*pw)->next;
    watcher *w = *pw;
    if (!w) {
        pthread_mutex_unlock(&g_lock);
        return 0;
    }
    *pw = w->next;
    pthread_mutex_unlock(&g_lock);
    close(w->fd);
    for (int i = 0; i < w->nwatch; i++) free(w->path[i]);
    free(w->path);
    free(w->wd);
    free(w);
    return 1;
}

/* WAIT_OBJECT_0 when a change is waiting on the handle, WAIT_TIMEOUT when none came in time. */
uint32_t WaitForSingleObject(int hHandle, uint32_t dwMilliseconds)
{
    pthread_mutex_lock(&g_lock);
    int known = find_watcher(hHandle) != NULL;
    pthread_mutex_unlock(&g_lock);
    if (!known) return WAIT_FAILED;

    struct pollfd pfd = { .fd = hHandle, .events = POLLIN };
    int timeout = dwMilliseconds == INFINITE ? -1 : (int)(dwMilliseconds > INT_MAX ? INT_MAX : dwMilliseconds);
    int r;
    do {
        r = poll(&pfd, 1, timeout);
    } while (r < 0 && errno == EINTR);
    if (r < 0) return WAIT_FAILED;
    return r > 0 ? WAIT_OBJECT_0 : WAIT_TIMEOUT;
}
