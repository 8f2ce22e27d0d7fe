/* STAND-IN for a serial port's modem lines, preloaded into Mono with LD_PRELOAD.
 * A pseudo-terminal has no RTS/DTR/CTS lines, so the modem-line ioctls that Mono's
 * SerialPort.Open issues (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC) fail with ENOTTY there.
 * This shim lets exactly those calls succeed (TIOCMGET reports no line set) when the real
 * call fails with ENOTTY; every other call goes to the real ioctl unchanged. */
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
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
