/* Stand-in for the Windows DLL functions (kernel32, user32) that the suite declares and Mono
 * lacks. Built by build.sh into libwin32stub.so; each assembly that declares them maps them here
 * with a <dllmap> in its .dll.config / .exe.config.
 *
 * kernel32 mailslots: a mailslot "\\.\mailslot\NAME" is a Unix datagram socket at
 * /tmp/mailslot/name, the same for every process, as mailslot names are machine-wide.
 * CreateMailslotA binds it (one reader), CreateFileA connects a writer to it (fails when no
 * reader is there), WriteFile sends one message,
 * GetMailslotInfo tells the next message's size (-1 when none) and the message count, ReadFile
 * takes the next message whole, CloseHandle closes (and removes the reader's socket).
 * GetShortPathName returns the path itself when it exists.
 * user32 SendMessage, LockWindowUpdate, ReleaseCapture, GetScrollInfo: Mono's Windows Forms has
 * no native windows, so these do nothing (SendMessage returns 0, GetScrollInfo reports failure and
 * leaves the structure as is). A <dllmap> takes a whole DLL name, so every user32 function that
 * a mapped assembly declares must be here.
 * winmm PlaySound plays nothing: it prints the sound's name on stderr and returns TRUE when that
 * file exists.
 * To add another function: write it below and add a <dllentry> for it in the config of the
 * assembly that declares it. */
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <poll.h>
#include <unistd.h>
#include <sys/socket.h>
#include <sys/stat.h>
#include <sys/time.h>
#include <sys/un.h>

#define INVALID_HANDLE ((intptr_t)-1)
#define MAX_HANDLES 1024
#define MAX_MESSAGE 65536
#define MAILSLOT_NO_MESSAGE (-1)

typedef struct msg { struct msg *next; int len; char data[]; } msg;
typedef struct { int reader; int timeout; char path[108]; msg *head, *tail; int count; } slot;
static slot *slots[MAX_HANDLES];

/* "\\.\mailslot\Dmr\In" -> "/tmp/mailslot/dmr_in"; 0 when the name is no mailslot name. */
static int slot_path(const char *name, struct sockaddr_un *addr)
{
    const char *prefix = "\\\\.\\mailslot\\", *dir = "/tmp/mailslot";
    size_t n = strlen(prefix), i;
    if (name == NULL || strncasecmp(name, prefix, n) != 0) return 0;
    mkdir(dir, 0777);
    memset(addr, 0, sizeof *addr);
    addr->sun_family = AF_UNIX;
    if (snprintf(addr->sun_path, sizeof addr->sun_path, "%s/%s", dir, name + n) >= (int)sizeof addr->sun_path) return 0;
    for (i = strlen(dir) + 1; addr->sun_path[i]; i++)
        addr->sun_path[i] = addr->sun_path[i] == '\\' ? '_' : tolower((unsigned char)addr->sun_path[i]);
    return 1;
}

intptr_t CreateMailslotA(const char *name, int max_size, int read_timeout, void *security)
{
    struct sockaddr_un addr;
    int fd, probe;
    if (!slot_path(name, &addr)) return INVALID_HANDLE;
    /* A socket file that still answers belongs to a live reader: the name is taken. */
    probe = socket(AF_UNIX, SOCK_DGRAM, 0);
    if (connect(probe, (struct sockaddr *)&addr, sizeof addr) == 0) { close(probe); errno = EEXIST; return INVALID_HANDLE; }
    close(probe);
    unlink(addr.sun_path);
    fd = socket(AF_UNIX, SOCK_DGRAM, 0);
    if (fd < 0 || fd >= MAX_HANDLES || bind(fd, (struct sockaddr *)&addr, sizeof addr) != 0) {
        if (fd >= 0) close(fd);
        return INVALID_HANDLE;
    }
    slots[fd] = calloc(1, sizeof(slot));
    slots[fd]->reader = 1;
    slots[fd]->timeout = read_timeout;
    strcpy(slots[fd]->path, addr.sun_path);
    return fd;
}

intptr_t CreateFileA(const char *name, int access, int share, void *security, int disposition, int flags, int template_file)
{
    struct sockaddr_un addr;
    struct timeval tv = { 1, 0 };
    int fd;
    if (!slot_path(name, &addr)) { errno = ENOENT; return INVALID_HANDLE; }
    fd = socket(AF_UNIX, SOCK_DGRAM, 0);
    if (fd < 0 || fd >= MAX_HANDLES || connect(fd, (struct sockaddr *)&addr, sizeof addr) != 0) {
        if (fd >= 0) close(fd);
        return INVALID_HANDLE;
    }
    /* A reader that stops reading makes a write fail after a second instead of hanging. */
    setsockopt(fd, SOL_SOCKET, SO_SNDTIMEO, &tv, sizeof tv);
    slots[fd] = calloc(1, sizeof(slot));
    return fd;
}

/* Moves every message waiting on the socket into the reader's queue, waiting up to wait_ms
 * (-1 forever) for the first when the queue is empty. */
static void drain(int fd, slot *s, int wait_ms)
{
    static char buf[MAX_MESSAGE];
    struct pollfd p = { fd, POLLIN, 0 };
    if (s->count == 0 && wait_ms != 0) poll(&p, 1, wait_ms);
    for (;;) {
        ssize_t n = recv(fd, buf, sizeof buf, MSG_DONTWAIT);
        msg *m;
        if (n < 0) break;
        m = malloc(sizeof(msg) + n);
        m->next = NULL;
        m->len = (int)n;
        memcpy(m->data, buf, n);
        if (s->tail) s->tail->next = m; else s->head = m;
        s->tail = m;
        s->count++;
    }
}

intptr_t GetMailslotInfo(intptr_t h, int *max_size, int *next_size, int *count, int *read_timeout)
{
    slot *s = (h >= 0 && h < MAX_HANDLES) ? slots[h] : NULL;
    if (s == NULL || !s->reader) return 0;
    drain((int)h, s, 0);
    if (max_size) *max_size = 0;
    if (next_size) *next_size = s->head ? s->head->len : MAILSLOT_NO_MESSAGE;
    if (count) *count = s->count;
    if (read_timeout) *read_timeout = s->timeout;
    return 1;
}

int ReadFile(intptr_t h, char *buf, int size, int *read, int overlapped)
{
    slot *s = (h >= 0 && h < MAX_HANDLES) ? slots[h] : NULL;
    msg *m;
    if (read) *read = 0;
    if (s == NULL || !s->reader) return 0;
    drain((int)h, s, s->timeout);
    m = s->head;
    if (m == NULL || m->len > size) return 0; /* timed out, or buffer too small: message stays */
    memcpy(buf, m->data, m->len);
    if (read) *read = m->len;
    s->head = m->next;
    if (s->head == NULL) s->tail = NULL;
    s->count--;
    free(m);
    return 1;
}

intptr_t WriteFile(intptr_t h, const char *buf, int size, int *written, int overlapped)
{
    slot *s = (h >= 0 && h < MAX_HANDLES) ? slots[h] : NULL;
    ssize_t n;
    if (written) *written = 0;
    if (s == NULL || s->reader) return 0;
    n = send((int)h, buf, size, MSG_NOSIGNAL);
    if (n < 0) return 0;
    if (written) *written = (int)n;
    return 1;
}

int64_t CloseHandle(intptr_t h)
{
    slot *s = (h >= 0 && h < MAX_HANDLES) ? slots[h] : NULL;
    if (s == NULL) return 0;
    if (s->reader) unlink(s->path);
    while (s->head) { msg *m = s->head; s->head = m->next; free(m); }
    free(s);
    slots[h] = NULL;
    close((int)h);
    return 1;
}

/* Linux paths have no 8.3 form: an existing path is its own short path. */
int GetShortPathName(const char *long_path, char *short_path, int size)
{
    int n;
    if (long_path == NULL || access(long_path, F_OK) != 0) return 0;
    n = (int)strlen(long_path);
    if (n >= size) return n + 1;
    memcpy(short_path, long_path, n + 1);
    return n;
}

intptr_t SendMessage(intptr_t hwnd, int msg, intptr_t wparam, intptr_t lparam) { return 0; }
int LockWindowUpdate(intptr_t hwnd) { return 1; }
int ReleaseCapture(void) { return 1; }
int GetScrollInfo(intptr_t hwnd, int bar, void *info) { return 0; }

int PlaySound(const char *name, intptr_t hmod, int flags)
{
    fprintf(stderr, "PlaySound: %s\n", name ? name : "(none)");
    return name != NULL && access(name, R_OK) == 0;
}
