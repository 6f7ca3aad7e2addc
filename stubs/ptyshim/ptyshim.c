/* LD_PRELOAD shim, no stand-in for any library: lets Mono's SerialPort open a pty (the virtual
   cable made by socat). Mono always sets RTS/DTR on Open, and a pty refuses the modem-control
   ioctls, so Open throws "Inappropriate ioctl for device". Here TIOCMGET, TIOCMSET, TIOCMBIS and
   TIOCMBIC succeed when the real call fails, TIOCMGET answering "no lines set"; every other
   ioctl and every call that works goes through unchanged.
   On a pty, written bytes wait in the peer's input until socat reads them, and tcflush(TCOFLUSH)
   (SerialPort.DiscardOutBuffer) deletes them there; on a real port they are already on the wire
   a moment after Write. So an output flush on a pty does nothing; other flushes go through. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <string.h>
#include <unistd.h>
#include <sys/ioctl.h>
#include <termios.h>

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

int tcflush(int fd, int queue)
{
    static int (*real_tcflush)(int, int);
    const char *name = ttyname(fd);

    if (!real_tcflush)
        real_tcflush = (int (*)(int, int))dlsym(RTLD_NEXT, "tcflush");
    if (queue == TCOFLUSH && name && strncmp(name, "/dev/pts/", 9) == 0)
        return 0;
    return real_tcflush(fd, queue);
}
