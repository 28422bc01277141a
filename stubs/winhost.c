/* Stands in for the Windows calls LMPCPS makes under Mono: kernel32's Sleep (reached through
   the dllmap in LMPCPS.exe.config) and, loaded with LD_PRELOAD, the modem-line ioctls that a
   pseudo-terminal refuses, so SerialPort.Open works on the radio stand-in's pty.
   Build: cc -shared -fPIC -o libwinhost.so winhost.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <time.h>

void Sleep(int ms)
{
    struct timespec t = { ms / 1000, (ms % 1000) * 1000000L };
    while (nanosleep(&t, &t) != 0 && errno == EINTR)
        ;
}

static int lines; /* the modem lines this process has set */

static int is_pty(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == 0 || (errno != ENOTTY && errno != EINVAL) || !is_pty(fd))
        return r;
    switch (req) {
    case TIOCMGET: *arg = lines | TIOCM_DSR | TIOCM_CTS | TIOCM_CD; break;
    case TIOCMSET: lines = *arg; break;
    case TIOCMBIS: lines |= *arg; break;
    case TIOCMBIC: lines &= ~*arg; break;
    default: return r;
    }
    errno = 0;
    return 0;
}
