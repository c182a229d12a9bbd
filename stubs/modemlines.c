/*
 * Stand-in for the modem lines of a serial device, loaded with LD_PRELOAD.
 *
 * The port here is one end of a pseudo-terminal pair (socat), and Linux answers the modem-line
 * requests TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC on a pty with ENOTTY, which makes Mono's
 * SerialPort.Open fail when it sets DTR and RTS. Where Linux says ENOTTY to one of these, this
 * answers as a port whose lines are all low; every other request goes to the real ioctl.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*realIoctl)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);

    if (!realIoctl)
        realIoctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int ret = realIoctl(fd, request, arg);
    if (ret == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET:
            *(int *)arg = 0;
            return 0;
        case TIOCMSET:
        case TIOCMBIS:
        case TIOCMBIC:
            return 0;
        }
    }
    return ret;
}
