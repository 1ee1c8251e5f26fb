/*
 * Stand-in for the line settings of a real serial port (no part of the program).
 * A pseudo-terminal from socat takes the place of the device's serial line here. The kernel keeps
 * a pty at 8 data bits without parity, so glibc's tcsetattr refuses 7E1 (EINVAL), and a pty has no
 * modem lines, so TIOCMGET/TIOCMSET fail (ENOTTY). Loaded with LD_PRELOAD before mono, this library
 * accepts such settings on a terminal, hands them back on tcgetattr and keeps the modem-line bits
 * per descriptor, so Mono's SerialPort opens the pty like a port.
 * Build: gcc -shared -fPIC -o pty_leitung.so pty_leitung.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

#define MAX_FD 1024

static struct termios einstellung[MAX_FD];
static char eingestellt[MAX_FD];
static int modemleitungen[MAX_FD];

int tcsetattr(int fd, int wann, const struct termios *t)
{
    static int (*echt)(int, int, const struct termios *);
    if (!echt) echt = dlsym(RTLD_NEXT, "tcsetattr");
    int r = echt(fd, wann, t);
    if (fd < 0 || fd >= MAX_FD) return r;
    if (r != 0 && errno == EINVAL && isatty(fd)) {
        einstellung[fd] = *t;
        eingestellt[fd] = 1;
        return 0;
    }
    if (r == 0) eingestellt[fd] = 0;
    return r;
}

int tcgetattr(int fd, struct termios *t)
{
    static int (*echt)(int, struct termios *);
    if (!echt) echt = dlsym(RTLD_NEXT, "tcgetattr");
    int r = echt(fd, t);
    if (r == 0 && fd >= 0 && fd < MAX_FD && eingestellt[fd]) *t = einstellung[fd];
    return r;
}

int ioctl(int fd, unsigned long anfrage, ...)
{
    static int (*echt)(int, unsigned long, ...);
    if (!echt) echt = dlsym(RTLD_NEXT, "ioctl");
    va_list ap;
    va_start(ap, anfrage);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    int r = echt(fd, anfrage, arg);
    if (r == 0 || errno != ENOTTY || fd < 0 || fd >= MAX_FD || !isatty(fd)) return r;
    int *bits = arg;
    switch (anfrage) {
    case TIOCMGET: *bits = modemleitungen[fd]; return 0;
    case TIOCMSET: modemleitungen[fd] = *bits; return 0;
    case TIOCMBIS: modemleitungen[fd] |= *bits; return 0;
    case TIOCMBIC: modemleitungen[fd] &= ~*bits; return 0;
    }
    errno = ENOTTY;
    return r;
}
