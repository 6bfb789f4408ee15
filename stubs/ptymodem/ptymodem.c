/* Stand-in for the modem-control lines of a serial device, given to a pseudo-terminal (not part
 * of the product). Linux answers TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC on a pty with ENOTTY, and
 * Mono 6.8's SerialPort, which sets DTR and RTS as it opens, then refuses the port. Preloaded
 * (LD_PRELOAD=.../libptymodem.so), this keeps those lines per descriptor where the kernel has
 * none, so a pty pair from socat opens as a serial port and RTS/DTR read back as set; CTS, DSR
 * and CD stay off. Every other ioctl, and these on a real serial port, go to the kernel. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

#define MAX_FD 1024

static int lines[MAX_FD];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;
    int *bits;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result != -1 || errno != ENOTTY || fd < 0 || fd >= MAX_FD || !isatty(fd))
        return result;
    bits = (int *)arg;
    switch (request) {
    case TIOCMGET: *bits = lines[fd]; return 0;
    case TIOCMSET: lines[fd] = *bits; return 0;
    case TIOCMBIS: lines[fd] |= *bits; return 0;
    case TIOCMBIC: lines[fd] &= ~*bits; return 0;
    }
    errno = ENOTTY;
    return -1;
}
