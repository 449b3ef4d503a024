/*
 * Stands in for the modem-control lines (DTR, RTS, CTS, DSR, ...) of a real serial cable.
 * A pseudo-terminal pair (socat pty) has no such lines: the kernel answers the modem-line ioctls
 * TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC with ENOTTY, and Mono's SerialPort.Open then fails
 * with "Inappropriate ioctl for device". Loaded with LD_PRELOAD, this library keeps the state of
 * those lines for each terminal that refuses them, so the calls succeed; every other ioctl, and
 * every one that the real call answers, goes to the real ioctl unchanged.
 * A pseudo-terminal also keeps no character size or parity, and glibc's tcsetattr, reading the
 * settings back, then fails with EINVAL (e.g. 7 data bits with Mark parity for Modbus ASCII);
 * on a pseudo-terminal that failure is reported as success.
 * Build: gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <termios.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <unistd.h>

#define MAX_FD 4096

static int lines[MAX_FD];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    int *arg;
    int r, err;

    va_start(ap, request);
    arg = va_arg(ap, int *);
    va_end(ap);

    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    err = errno;
    if (r == 0 || (err != ENOTTY && err != EINVAL) || fd < 0 || fd >= MAX_FD || !isatty(fd)) {
        errno = err;
        return r;
    }

    switch (request) {
    case TIOCMGET:
        *arg = lines[fd];
        return 0;
    case TIOCMSET:
        lines[fd] = *arg;
        return 0;
    case TIOCMBIS:
        lines[fd] |= *arg;
        return 0;
    case TIOCMBIC:
        lines[fd] &= ~*arg;
        return 0;
    }
    errno = err;
    return r;
}

int tcsetattr(int fd, int actions, const struct termios *t)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct stat st;
    int rc;

    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    rc = real_tcsetattr(fd, actions, t);
    /* Pseudo-terminal slaves have majors 136 to 143. */
    if (rc < 0 && errno == EINVAL && fstat(fd, &st) == 0 && S_ISCHR(st.st_mode)
        && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143)
        return 0;
    return rc;
}
