/* Serial shim of the stand-in serial line (stubs/zc8tc), preloaded with LD_PRELOAD into the program
 * and the stand-in device. On a pseudo-terminal Linux answers the modem-line ioctls (TIOCMGET,
 * TIOCMSET, TIOCMBIS, TIOCMBIC) with ENOTTY, so Mono's SerialPort.Open fails there: this lets exactly
 * those calls succeed on a pty (TIOCMGET reads no lines set). Every other call is the C library's. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    struct stat st;
    va_list ap;
    void *arg;
    int r;

    va_start(ap, req);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, req, arg);
    if (r < 0 && errno == ENOTTY
        && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)
        && fstat(fd, &st) == 0 && S_ISCHR(st.st_mode)
        && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143) {  /* /dev/pts/N */
        if (req == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}
