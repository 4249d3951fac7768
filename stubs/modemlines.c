/* Stand-in for the modem lines (DTR, RTS, CTS, ...) of a real USB serial port.
 * A pseudo-terminal has none, so ioctl TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC fail on it with
 * "Inappropriate ioctl for device" and Mono's SerialPort.Open gives up. Preloaded
 * (LD_PRELOAD), this library lets exactly those four requests succeed on a pty, keeping the
 * line bits in memory; every other ioctl, and these four on any other device, go to the real one.
 * Build: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

static int lines;

static int is_pty(int fd)
{
    struct stat st;
    /* 136..143 are the majors of /dev/pts/N (Unix98 pty slaves) */
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) && is_pty(fd)) {
        int *bits = arg;
        if (request == TIOCMGET) *bits = lines;
        else if (request == TIOCMSET) lines = *bits;
        else if (request == TIOCMBIS) lines |= *bits;
        else lines &= ~*bits;
        return 0;
    }
    return real_ioctl(fd, request, arg);
}
