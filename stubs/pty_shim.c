/* Native shim for the stand-in of the directory module (C, not Visual Basic: it replaces a libc
 * call). Mono's SerialPort sets DTR and RTS with ioctl TIOCMBIS/TIOCMBIC/TIOCMSET and reads them
 * with TIOCMGET; a pty has no modem lines and answers ENOTTY, so the port cannot open. Loaded with
 * LD_PRELOAD, this ioctl turns that answer into success (lines reported up) and hands every other
 * call to libc unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        return 0;
    }
    return result;
}
