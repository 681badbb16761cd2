/* Part of the modem stand-in: preloaded into GARVOLIX (LD_PRELOAD) so that Mono's SerialPort can
 * open the stand-in's pseudo-terminal as a serial port. On a pty, the modem-control ioctls that
 * opening a port sends (DTR/RTS) are answered with success instead of ENOTTY. A pty also drops the
 * framing (data bits, parity), and glibc's tcsetattr then fails with EINVAL: on a pty that is answered
 * with success, and tcgetattr gives the framing back, as a serial port would. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

#define FRAMING (CSIZE | PARENB | PARODD | CSTOPB)
#define MAX_FD 1024
static tcflag_t framing[MAX_FD];
static char kept[MAX_FD];

static int is_pty(int fd)
{
    const char *name = ttyname(fd);
    return name && strncmp(name, "/dev/pts/", 9) == 0;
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
    int rc = real_ioctl(fd, request, arg);
    if (rc == -1 && errno == ENOTTY && is_pty(fd) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return rc;
}

int tcsetattr(int fd, int action, const struct termios *settings)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int rc = real_tcsetattr(fd, action, settings);
    if (rc == -1 && errno == EINVAL && is_pty(fd))
        rc = 0;
    if (rc == 0 && fd >= 0 && fd < MAX_FD && is_pty(fd)) {
        framing[fd] = settings->c_cflag & FRAMING;
        kept[fd] = 1;
    }
    return rc;
}

int tcgetattr(int fd, struct termios *settings)
{
    static int (*real_tcgetattr)(int, struct termios *);
    if (!real_tcgetattr)
        real_tcgetattr = (int (*)(int, struct termios *))dlsym(RTLD_NEXT, "tcgetattr");
    int rc = real_tcgetattr(fd, settings);
    if (rc == 0 && fd >= 0 && fd < MAX_FD && kept[fd] && is_pty(fd))
        settings->c_cflag = (settings->c_cflag & ~FRAMING) | framing[fd];
    return rc;
}
