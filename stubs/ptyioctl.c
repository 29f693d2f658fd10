/* Stand-in for the serial indicator: LD_PRELOAD library that gives a pseudo-terminal
 * the modem lines (RTS, DTR, ...) a real serial line has. TIOCMGET, TIOCMSET, TIOCMBIS
 * and TIOCMBIC on a pseudo-terminal are answered from a kept bit set; every other call
 * goes to the real ioctl. Built by start.sh: cc -shared -fPIC -o ptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int modem_bits = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    const char *name;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    if (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) {
        name = ttyname(fd);
        if (name && strncmp(name, "/dev/pts/", 9) == 0) {
            int *bits = (int *)arg;
            if (request == TIOCMGET) *bits = modem_bits;
            else if (request == TIOCMSET) modem_bits = *bits;
            else if (request == TIOCMBIS) modem_bits |= *bits;
            else modem_bits &= ~*bits;
            return 0;
        }
    }
    return real_ioctl(fd, request, arg);
}
