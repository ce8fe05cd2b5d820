/* Stand-in for the modem lines of a real serial port (as a kernel null-modem driver gives them):
 * a pseudo-terminal has no DTR/RTS/CTS, so the modem-line ioctls fail there with ENOTTY, and
 * Mono's SerialPort.Open (which always sets DTR and RTS) cannot open one end of a socat pty pair.
 * Preloaded (LD_PRELOAD) into the test run, this lets those ioctls succeed with no lines set, so
 * the program's COM port and the fake terminal can talk over a pty pair. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long req, ...)
{
	static int (*real)(int, unsigned long, void *);
	va_list ap;
	void *arg;
	int r;

	va_start(ap, req);
	arg = va_arg(ap, void *);
	va_end(ap);
	if (!real)
		real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
	r = real(fd, req, arg);
	if (r == -1 && errno == ENOTTY && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
		if (req == TIOCMGET)
			*(int *)arg = 0;
		return 0;
	}
	return r;
}
