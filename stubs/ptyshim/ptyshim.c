/* LD_PRELOAD shim, no stand-in for any library: lets Mono's SerialPort open a pty (the virtual
   cable made by socat). Mono always sets RTS/DTR on Open, and a pty refuses the modem-control
   ioctls, so Open throws "Inappropriate ioctl for device". Here TIOCMGET, TIOCMSET, TIOCMBIS and
   TIOCMBIC succeed when the real call fails, TIOCMGET answering "no lines set"; every other
   ioctl and every call that works goes through unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        r = 0;
    }
    return r;
}
