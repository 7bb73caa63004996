/* PtyModemLines: a stand-in for the modem control lines (DTR, RTS, CTS, DSR, CD) of a serial port,
 * for this project's runs and tests; not part of the product. A pseudo terminal has no such lines:
 * the kernel answers TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC with ENOTTY, and Mono's SerialPort.Open
 * fails on it ("Inappropriate ioctl for device"). Loaded with LD_PRELOAD into the program that opens
 * the simulators' pty as its serial port, it keeps the lines' state per file descriptor instead,
 * with CTS, DSR and CD on. A pty also keeps 8 data bits without parity: glibc's tcsetattr, seeing
 * that the terminal took none of the changes asked (TCGETS after TCSETS), fails with EINVAL, as on
 * every open of a port with 7 data bits after the first; the settings are then asked again with the
 * character size and parity the pty keeps.
 * Build: gcc -shared -fPIC -O2 -o libptymodem.so ptymodem.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int lines[1024];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    int error = errno;
    if (result != -1 || (error != ENOTTY && error != EINVAL) || fd < 0 || fd >= 1024) return result;
    if (request != TIOCMGET && request != TIOCMSET && request != TIOCMBIS && request != TIOCMBIC) return result;
    if (!isatty(fd)) { errno = error; return result; }
    int *bits = (int *)arg;
    switch (request) {
    case TIOCMGET: *bits = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD; return 0;
    case TIOCMSET: lines[fd] = *bits; return 0;
    case TIOCMBIS: lines[fd] |= *bits; return 0;
    default: lines[fd] &= ~*bits; return 0; /* TIOCMBIC */
    }
}

int tcsetattr(int fd, int actions, const struct termios *settings)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    if (!real_tcsetattr) real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int result = real_tcsetattr(fd, actions, settings);
    int error = errno;
    if (result != -1 || error != EINVAL || !isatty(fd)) { errno = error; return result; }
    struct termios kept = *settings;
    kept.c_cflag = (kept.c_cflag & ~(CSIZE | PARENB | PARODD)) | CS8;
    return real_tcsetattr(fd, actions, &kept);
}
