/*
 * ttyshim.c - LD_PRELOAD shim for the Smartlog/V5 tester stand-in (stubs/Smartlog), which offers its
 * serial line as a pseudo-terminal (pty). It is not part of any program of the suite.
 *
 * Mono's SerialPort.Open fails on a pty for two reasons, both mended here for pty slaves only
 * (every other file descriptor goes straight to the real calls):
 *  - the modem-control ioctls (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC, used for DTR/RTS) answer ENOTTY:
 *    the shim keeps the line state itself and lets them succeed;
 *  - a pty always runs 8 data bits without parity, so glibc's tcsetattr reports EINVAL for the
 *    7-bit odd-parity frame the suite asks for: the shim accepts the setting as made.
 *
 * Build: gcc -shared -fPIC -O2 -o ttyshim.so stubs/ttyshim.c -ldl
 * Use:   LD_PRELOAD=/path/to/ttyshim.so mono Program.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>

static int modem_lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

/* Unix98 pty slaves (/dev/pts/N) have the character-device majors 136 to 143. */
static int is_pty_slave(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    int rc = real_ioctl(fd, request, arg);
    if (rc == 0 || (errno != ENOTTY && errno != EINVAL) || !is_pty_slave(fd)) return rc;

    int *bits = (int *)arg;
    switch (request) {
    case TIOCMGET: *bits = modem_lines; break;
    case TIOCMSET: modem_lines = *bits; break;
    case TIOCMBIS: modem_lines |= *bits; break;
    case TIOCMBIC: modem_lines &= ~*bits; break;
    default: return rc;
    }
    errno = 0;
    return 0;
}

int tcsetattr(int fd, int actions, const struct termios *t)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    if (!real_tcsetattr) real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");

    int rc = real_tcsetattr(fd, actions, t);
    if (rc != 0 && errno == EINVAL && is_pty_slave(fd)) { errno = 0; return 0; }
    return rc;
}
