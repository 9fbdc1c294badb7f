/*
 * Stand-in for the serial hardware's modem lines (DTR, RTS and the rest); not part of the program.
 * A pseudo-terminal has no modem lines, so the Mono serial port's TIOCMGET, TIOCMSET, TIOCMBIS and
 * TIOCMBIC requests fail there with ENOTTY and Open throws. Loaded into Mono with LD_PRELOAD, this
 * ioctl calls the real one and turns only that failure of those four requests into success, with
 * TIOCMGET reporting no lines set. Build: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
