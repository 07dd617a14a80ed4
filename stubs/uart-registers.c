/*
 * Stand-in for a serial port's UART registers, for the loopback stand-in (loopback.sh).
 * Loaded with LD_PRELOAD: a pseudo-terminal has no modem lines and no UART settings, so Mono's
 * SerialPort.Open fails on it with "Inappropriate ioctl for device". Where the real ioctl fails
 * with ENOTTY, this answers the modem-line requests (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC) and
 * the UART-settings requests (TIOCGSERIAL, TIOCSSERIAL) from its own state; every other call,
 * and every call that the real ioctl answers, is passed on unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <linux/serial.h>

static int modem_lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
static struct serial_struct uart = { .type = PORT_16550A, .baud_base = 115200, .xmit_fifo_size = 16 };

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    result = real_ioctl(fd, request, arg);
    if (result != -1 || errno != ENOTTY)
        return result;

    switch (request) {
    case TIOCMGET: *(int *)arg = modem_lines; return 0;
    case TIOCMSET: modem_lines = *(int *)arg; return 0;
    case TIOCMBIS: modem_lines |= *(int *)arg; return 0;
    case TIOCMBIC: modem_lines &= ~*(int *)arg; return 0;
    case TIOCGSERIAL: memcpy(arg, &uart, sizeof uart); return 0;
    case TIOCSSERIAL: memcpy(&uart, arg, sizeof uart); return 0;
    }
    return result;
}
