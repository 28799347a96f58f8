/* Stand-in for a real COM port's driver: lets Mono's SerialPort open a pseudo-terminal.
 * Mono 6.8 reads the modem lines with ioctl(TIOCMGET) when it opens a port; a pseudo-terminal
 * refuses that with ENOTTY, which Mono does not let pass. Only that case is answered here, with no
 * modem lines set; every other call goes to the real ioctl. Preloaded with LD_PRELOAD. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY && request == TIOCMGET) {
        *(int *)arg = 0;
        return 0;
    }
    return result;
}
