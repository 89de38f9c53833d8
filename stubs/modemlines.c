/* Stand-in for the modem lines of a serial port (LD_PRELOAD shim).
 * A pseudo-terminal has no RTS/DTR/CTS/DSR/CD, so the modem-line ioctls fail on it and
 * Mono's SerialPort.Open stops. Where the real ioctl fails with ENOTTY or EINVAL, this
 * answers TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC itself: CTS, DSR and CD are held high,
 * RTS and DTR read back as last set.
 * Build: gcc -shared -fPIC -o stubs/bin/libmodemlines.so stubs/modemlines.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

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
