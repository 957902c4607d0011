/* Stand-in for a serial line's modem signals (DTR, RTS, CTS, DSR, CD) on a pseudo-terminal, which
   has none: there Mono's SerialPort.Open fails with "Inappropriate ioctl for device". Preloaded
   (LD_PRELOAD), this answers TIOCMGET, TIOCMBIS, TIOCMBIC and TIOCMSET where the device refuses
   them, with the far end always ready (CTS, DSR and CD raised). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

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
    if (rc == 0 || (errno != ENOTTY && errno != EINVAL))
        return rc;
    switch (request) {
    case TIOCMGET: *(int *)arg = lines | TIOCM_CTS | TIOCM_DSR | TIOCM_CD; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    }
    return rc;
}
