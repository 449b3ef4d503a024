/* Stand-in for a serial cable's modem lines. Preloaded (LD_PRELOAD) into Mono so that a
 * pseudo-terminal from socat can serve as a COM port: Mono sets DTR/RTS when it opens a port,
 * and a pseudo-terminal has no modem lines, so those ioctls fail and the open throws.
 * This lets TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC succeed (lines read as all off) and passes
 * every other call to the real ioctl. A pseudo-terminal also keeps no character size or parity,
 * and glibc's tcsetattr, reading the settings back, then fails with EINVAL (e.g. 7 data bits with
 * Mark parity for Modbus ASCII); on a pseudo-terminal that failure is reported as success.
 * Build: gcc -shared -fPIC -o ptyfix.so ptyfix.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <errno.h>
#include <termios.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    rc = real_ioctl(fd, request, arg);
    if (rc < 0 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return rc;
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
