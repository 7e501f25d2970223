/* Stand-in helper for the GSM modem (device) used to run and test the program
 * here: LD_PRELOAD this into the program (never into the modem stand-in).
 * Mono's SerialPort.Open sets DTR/RTS via ioctl(TIOCMBIS/TIOCMBIC), which a
 * pseudo-terminal refuses with ENOTTY; this makes the modem-line ioctls succeed.
 * Mono's SerialPort.ReadExisting also differs from .NET's: with nothing received
 * it reads 0 bytes after an endless poll for input, so it hangs where .NET hands
 * back "". Here that poll on a terminal with nothing to read returns at once.
 * Build: gcc -shared -fPIC -o libptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap; void *arg; int r;
    va_start(ap, req); arg = va_arg(ap, void *); va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, req, arg);
    if (r < 0 && errno == ENOTTY &&
        (req == TIOCMBIS || req == TIOCMBIC || req == TIOCMSET || req == TIOCMGET)) {
        if (req == TIOCMGET && arg) *(int *)arg = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
        errno = 0;
        return 0;
    }
    return r;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real)(struct pollfd *, nfds_t, int);
    int waiting;
    if (!real) real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds == 1 && timeout < 0 && fds[0].events == POLLIN && isatty(fds[0].fd) &&
        ioctl(fds[0].fd, FIONREAD, &waiting) == 0 && waiting == 0) {
        fds[0].revents = POLLIN;
        return 1;
    }
    return real(fds, nfds, timeout);
}
