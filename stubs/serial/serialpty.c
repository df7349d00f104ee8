/* Stand-in for the modem lines of a real serial port (the barcode reader's RS-232 line), for tests
 * only. A pseudo-terminal has no modem lines: the kernel answers ENOTTY to TIOCMGET/TIOCMSET/
 * TIOCMBIS/TIOCMBIC, and Mono's SerialPort.Open then fails. Preloaded (LD_PRELOAD) into the test
 * run, this ioctl() passes every call to the C library and changes only that failure, only on a
 * pty slave (/dev/pts/N): the call then succeeds and no modem line reads as set. Every other call
 * and every other descriptor keeps the C library's answer. The test pairs two ptys with socat and
 * writes a label into one end, as a reader on the serial line would.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

/* Major numbers of the Unix98 pty slaves (/dev/pts/N). */
#define PTY_SLAVE_MAJOR_FIRST 136
#define PTY_SLAVE_MAJOR_LAST 143

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;
    int saved;
    struct stat st;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == 0 || errno != ENOTTY)
        return result;
    if (request != TIOCMGET && request != TIOCMSET && request != TIOCMBIS && request != TIOCMBIC)
        return result;
    saved = errno;
    if (fstat(fd, &st) != 0 || !S_ISCHR(st.st_mode)
        || major(st.st_rdev) < PTY_SLAVE_MAJOR_FIRST || major(st.st_rdev) > PTY_SLAVE_MAJOR_LAST)
    {
        errno = saved;
        return result;
    }
    if (request == TIOCMGET && arg)
        *(int *)arg = 0;
    return 0;
}
