/* Stand-in for a serial port driver, loaded with LD_PRELOAD into the program under Mono: it lets
   the socat pseudo-terminal serve as the COM port. A pseudo-terminal has no modem lines, so the
   line ioctls succeed here and keep their bits; and Mono's ReadExisting polls with no timeout,
   so such a poll on a terminal with nothing queued returns at once, as Windows returns "".
   Every other call goes on to the real one. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    if (isatty(fd)) {
        switch (request) {
        case TIOCMGET: *(int *)arg = lines; return 0;
        case TIOCMSET: lines = *(int *)arg; return 0;
        case TIOCMBIS: lines |= *(int *)arg; return 0;
        case TIOCMBIC: lines &= ~*(int *)arg; return 0;
        }
    }
    return real(fd, request, arg);
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real)(struct pollfd *, nfds_t, int);
    int queued;
    if (!real)
        real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (timeout < 0 && nfds == 1 && isatty(fds[0].fd)
        && ioctl(fds[0].fd, FIONREAD, &queued) == 0 && queued == 0) {
        fds[0].revents = POLLIN;
        return 1;
    }
    return real(fds, nfds, timeout);
}
