/* Stand-in for a serial port's modem-control lines on a pseudo-terminal, preloaded (LD_PRELOAD) into the program
   by start.sh and into the test host by tests/Tests.vbproj's run settings. Mono's SerialPort.Open sets DTR and RTS
   (TIOCMGET, then TIOCMSET), which a pty refuses with ENOTTY, so the firmware update's SerialPort could not open the
   link to the stand-in drive. Here those requests on a pty keep the lines set on each descriptor and read them back,
   as a port whose lines are wired to nothing; every other ioctl, and these on any other file, is the C library's. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines[1024];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    __builtin_va_list ap;
    __builtin_va_start(ap, request);
    void *arg = __builtin_va_arg(ap, void *);
    __builtin_va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY && fd >= 0 && fd < 1024 && isatty(fd)) {
        int *bits = arg;
        switch (request) {
        case TIOCMGET: *bits = lines[fd]; return 0;
        case TIOCMSET: lines[fd] = *bits; return 0;
        case TIOCMBIS: lines[fd] |= *bits; return 0;
        case TIOCMBIC: lines[fd] &= ~*bits; return 0;
        }
        errno = ENOTTY;
    }
    return r;
}
