/* Stand-in for a serial line's modem lines, loaded with LD_PRELOAD. Mono's SerialPort.Open sets DTR and
 * RTS with TIOCMGET and TIOCMSET, which the pseudo-terminal of the stand-in board refuses with ENOTTY;
 * on such a line this makes just those two calls succeed, with no line raised. Every other call is the C
 * library's own. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
