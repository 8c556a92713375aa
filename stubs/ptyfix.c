/*
 * Stand-in for what a Windows COM port does and a pseudo-terminal does not, loaded into Mono
 * with LD_PRELOAD so that the program can talk to stubs/module.py. It touches only
 * pseudo-terminal slaves (device majors 136 to 143):
 *  - the modem-line ioctls (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC) that SerialPort.Open uses
 *    succeed, TIOCMGET giving 0 (a pseudo-terminal refuses them with ENOTTY);
 *  - a one-descriptor poll with no time limit returns at once, readable, so ReadExisting with
 *    nothing waiting returns "" as it does on Windows instead of blocking.
 * Build: gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

static int is_pty(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) &&
           major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS ||
         request == TIOCMBIC) && is_pty(fd)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return real_ioctl(fd, request, arg);
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real_poll)(struct pollfd *, nfds_t, int);
    int n;
    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds != 1 || timeout >= 0 || !is_pty(fds[0].fd))
        return real_poll(fds, nfds, timeout);
    n = real_poll(fds, nfds, 0);
    if (n == 0) {
        fds[0].revents = POLLIN;
        n = 1;
    }
    return n;
}
