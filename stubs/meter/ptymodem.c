/* Stand-in for the modem-control lines of a serial port, for the meter stand-in (meter.py).
 * A pseudo-terminal has no DTR/RTS lines: the modem-control ioctls fail on it, and Mono's
 * SerialPort.Open fails with them. Loaded with LD_PRELOAD, this library answers those ioctls on
 * pseudo-terminal slaves from a line state kept per file descriptor; every other call goes on
 * to the C library unchanged.
 * Build: gcc -shared -fPIC -o stubs/meter/bin/ptymodem.so stubs/meter/ptymodem.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

#define MAX_FD 1024
static int lines[MAX_FD];

static int is_pty_slave(int fd)
{
    struct stat st;
    /* Unix98 pseudo-terminal slaves have the majors 136 to 143. */
    return fd >= 0 && fd < MAX_FD && fstat(fd, &st) == 0 && S_ISCHR(st.st_mode)
        && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");

    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)
        && is_pty_slave(fd)) {
        int *bits = (int *)arg;
        if (request == TIOCMGET)
            /* The meter on the other end is always there: CTS, DSR and CD stay set. */
            *bits = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        else if (request == TIOCMSET)
            lines[fd] = *bits & (TIOCM_DTR | TIOCM_RTS);
        else if (request == TIOCMBIS)
            lines[fd] |= *bits & (TIOCM_DTR | TIOCM_RTS);
        else
            lines[fd] &= ~*bits;
        return 0;
    }
    return real_ioctl(fd, request, arg);
}
