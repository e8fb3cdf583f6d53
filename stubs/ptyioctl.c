/*
 * Stand-in for the modem lines of a serial cable: an LD_PRELOAD library for running QuaviVik
 * against the receiver stand-in (UsrSim) on a pseudo-terminal. Mono's SerialPort asks for the
 * DTR and RTS lines, which a pseudo-terminal does not have; where the device answers ENOTTY to
 * TIOCMGET, TIOCMSET, TIOCMBIS or TIOCMBIC, this answers success (TIOCMGET: no lines set).
 * Every other call goes on to the real ioctl. A real serial port does not need it.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
