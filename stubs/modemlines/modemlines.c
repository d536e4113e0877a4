/*
 * Stand-in for the modem lines (DTR, RTS, CTS, DSR, CD) of a real serial port, loaded with
 * LD_PRELOAD. A pseudo-terminal has no modem lines: TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC
 * fail on it with ENOTTY or EINVAL, and Mono's SerialPort.Open then fails. Here, where the real
 * ioctl fails that way, the lines are kept for the descriptor and the call succeeds, as on a
 * real port. Every other ioctl, and these four where they work, go to the real one.
 *
 * Built by the tests project: gcc -shared -fPIC -o libmodemlines.so modemlines.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stddef.h>
#include <sys/ioctl.h>

#define MAX_FD 1024

/* The lines set on each descriptor number. */
static int lines[MAX_FD];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;
    int *bits;
    int saved_errno = errno;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);

    if (real_ioctl == NULL)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);

    if (result == -1 && (errno == ENOTTY || errno == EINVAL) && fd >= 0 && fd < MAX_FD &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        bits = (int *)arg;
        switch (request) {
        case TIOCMGET: *bits = lines[fd]; break;
        case TIOCMSET: lines[fd] = *bits; break;
        case TIOCMBIS: lines[fd] |= *bits; break;
        case TIOCMBIC: lines[fd] &= ~*bits; break;
        }
        errno = saved_errno;
        return 0;
    }
    return result;
}
