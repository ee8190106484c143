/* Stand-in for the UART modem lines (DTR/RTS/CTS/DSR/...) that a pseudo-terminal lacks.
 * Mono's SerialPort.Open sets DTR/RTS with TIOCM* ioctls, which fail on a pty with ENOTTY
 * ("Inappropriate ioctl for device"). Preload this library (LD_PRELOAD=.../ptyshim.so) and, only
 * when the real ioctl fails (ENOTTY/EINVAL) for TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC, it answers as
 * a UART would, from one modem-line word per process. Every other call is passed through unchanged.
 * Build: gcc -shared -fPIC -o stubs/ptyshim.so stubs/ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int modem_lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int saved = errno;
    int r = real_ioctl(fd, request, arg);
    if (r != -1 || !arg || (errno != ENOTTY && errno != EINVAL)) /* e.g. EBADF stays an error */
        return r;
    int *lines = arg;
    switch (request) {
    case TIOCMGET: *lines = modem_lines; break;
    case TIOCMSET: modem_lines = *lines; break;
    case TIOCMBIS: modem_lines |= *lines; break;
    case TIOCMBIC: modem_lines &= ~*lines; break;
    default: return r;
    }
    errno = saved;
    return 0;
}
