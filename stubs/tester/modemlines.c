/* modemlines.c - LD_PRELOAD shim for the tester stand-in (see TesterStandIn.vb).
 * Mono's SerialPort.Open fails on a pseudo-terminal because the modem-line ioctls (TIOCMGET/TIOCMSET/
 * TIOCMBIS/TIOCMBIC) give ENOTTY there. This wrapper passes every ioctl to the real one and, only when
 * such a modem-line call fails with ENOTTY, reports success (TIOCMGET answers DSR|CTS|CD).
 * Build: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl    Use: LD_PRELOAD=/path/modemlines.so mono ... */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int saved = errno, r = real_ioctl(fd, request, arg);
    if (r == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET ||
                                       request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
        errno = saved;
        return 0;
    }
    return r;
}
