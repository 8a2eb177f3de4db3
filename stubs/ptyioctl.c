/* Part of the instrument stand-in: a preload library (LD_PRELOAD) for the program's process when it
 * talks to the stand-in over a pseudo-terminal. Mono's SerialPort.Open sets the modem lines through
 * ioctl TIOCMGET/TIOCMSET; a pseudo-terminal has none and answers ENOTTY. Here those two calls
 * succeed (with no lines set) where the real call says ENOTTY; every other call is the real one. */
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
    if (result == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
