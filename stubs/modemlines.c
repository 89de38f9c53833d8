/* Stand-in for the modem lines of a serial port (LD_PRELOAD shim).
 * A pseudo-terminal has no RTS/DTR/CTS/DSR/CD, so the modem-line ioctls fail on it and
 * Mono's SerialPort.Open stops. Where the real ioctl fails with ENOTTY or EINVAL, this
 * answers TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC itself: CTS, DSR and CD are held high,
 * RTS and DTR read back as last set. A pseudo-terminal also keeps 8 data bits and no parity
 * whatever is set, and tcsetattr then fails with EINVAL (e.g. Mono opening a port at 7 data
 * bits); the character size and parity are taken as set and read back as set.
 * Build: gcc -shared -fPIC -o stubs/bin/libmodemlines.so stubs/modemlines.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int outputs;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real(fd, request, arg);
    if (rc != -1 || !arg || (errno != ENOTTY && errno != EINVAL))
        return rc;
    int *bits = arg;
    switch (request) {
    case TIOCMGET: *bits = TIOCM_CTS | TIOCM_DSR | TIOCM_CD | (outputs & (TIOCM_RTS | TIOCM_DTR)); return 0;
    case TIOCMSET: outputs = *bits; return 0;
    case TIOCMBIS: outputs |= *bits; return 0;
    case TIOCMBIC: outputs &= ~*bits; return 0;
    }
    return rc;
}

#define FRAME (CSIZE | PARENB | PARODD)
static tcflag_t frame[1024];

int tcsetattr(int fd, int when, const struct termios *t)
{
    static int (*real)(int, int, const struct termios *);
    if (!real)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int rc = real(fd, when, t);
    if (rc == -1 && errno == EINVAL && isatty(fd))
        rc = 0;
    if (rc == 0 && fd >= 0 && fd < 1024)
        frame[fd] = (t->c_cflag & FRAME) | CREAD;
    return rc;
}

int tcgetattr(int fd, struct termios *t)
{
    static int (*real)(int, struct termios *);
    if (!real)
        real = (int (*)(int, struct termios *))dlsym(RTLD_NEXT, "tcgetattr");
    int rc = real(fd, t);
    if (rc == 0 && fd >= 0 && fd < 1024 && frame[fd])
        t->c_cflag = (t->c_cflag & ~FRAME) | (frame[fd] & FRAME);
    return rc;
}
