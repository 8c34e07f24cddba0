/*
 * ptyfix.c - stand-in that lets Mono's SerialPort open a pseudo-terminal.
 *
 * The real stunning device hangs on a serial cable, which cannot be had here.
 * In its place socat makes a pty pair (one end for the program, one for the
 * device stand-in). Mono's SerialPort.Open asks for the modem lines with
 * TIOCMGET, which a pty does not support, so Open fails with "Inappropriate
 * ioctl for device". Loaded with LD_PRELOAD, this library wraps ioctl and
 * lets the modem-line requests succeed on such a descriptor, reporting no
 * lines set. Every other call goes to the real ioctl unchanged.
 *
 * Build: gcc -shared -fPIC -O2 -o <out>/ptyfix.so stubs/ptyfix/ptyfix.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

typedef int (*ioctl_fn)(int, unsigned long, ...);

int ioctl(int fd, unsigned long request, ...)
{
    static ioctl_fn real_ioctl;
    va_list ap;
    void *arg;
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);

    if (!real_ioctl)
        real_ioctl = (ioctl_fn)dlsym(RTLD_NEXT, "ioctl");

    rc = real_ioctl(fd, request, arg);
    if (rc == -1 && (errno == ENOTTY || errno == EINVAL)) {
        switch (request) {
        case TIOCMGET:
            if (arg)
                *(int *)arg = 0;
            return 0;
        case TIOCMSET:
        case TIOCMBIS:
        case TIOCMBIC:
            return 0;
        }
    }
    return rc;
}
