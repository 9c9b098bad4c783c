/*
 * Stand-in for the ten kernel32 serial-port calls of src/Module1.vb and src/Form4.vb, for Mono on
 * POSIX systems (Mono loads libkernel32.so from the program's folder for "kernel32").
 * "\\.\COMn" opens the link $COMPORTS/COMn (COMPORTS unset: ./comports/COMn), a serial device
 * driven through termios; ReadFile honours the timeouts SetCommTimeouts stored. A handle this
 * library did not open (0, or one already closed) is refused with FALSE and never touched.
 */
#include <errno.h>
#include <fcntl.h>
#include <poll.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

typedef struct { int32_t interval, total_multiplier, total_constant, write_multiplier, write_constant; } COMMTIMEOUTS;
typedef struct { int32_t bits, in_que, out_que; } COMSTAT;
typedef struct {
    int32_t length, baud_rate, bits;
    int16_t reserved, xon_lim, xoff_lim;
    uint8_t byte_size, parity, stop_bits, xon_char, xoff_char, error_char, eof_char, evt_char;
} DCB;

#define MAX_PORTS 64
struct port { int fd; COMMTIMEOUTS timeouts; DCB state; };
static struct port ports[MAX_PORTS];
static int port_count;

/* The port of a handle this library opened, or NULL. */
static struct port *PORT(intptr_t handle)
{
    for (int i = 0; i < port_count; i++)
        if (ports[i].fd == handle && handle > 0) return &ports[i];
    return NULL;
}

int CreateFileA(const char *name, int access, int share, void *security, int disposition, int flags, void *template_file)
{
    const char *com = strrchr(name, '\\');
    const char *dir = getenv("COMPORTS");
    char path[4096];
    int fd;
    if (port_count == MAX_PORTS) return -1;
    snprintf(path, sizeof path, "%s/%s", dir && *dir ? dir : "comports", com ? com + 1 : name);
    fd = open(path, O_RDWR | O_NOCTTY);
    if (fd < 0) return -1;
    memset(&ports[port_count], 0, sizeof ports[0]);
    ports[port_count].fd = fd;
    port_count++;
    return fd;
}

int CloseHandle(int handle)
{
    for (int i = 0; i < port_count; i++)
        if (ports[i].fd == handle && handle > 0) {
            close(handle);
            ports[i] = ports[--port_count];
            return 1;
        }
    return 0;
}

static speed_t speed_of(int baud)
{
    switch (baud) {
    case 9600: return B9600;
    case 19200: return B19200;
    case 38400: return B38400;
    case 57600: return B57600;
    case 230400: return B230400;
    default: return B115200;
    }
}

int SetCommState(int handle, DCB *dcb)
{
    struct termios t;
    if (!PORT(handle) || tcgetattr(handle, &t) != 0) return 0;
    cfmakeraw(&t);
    cfsetispeed(&t, speed_of(dcb->baud_rate));
    cfsetospeed(&t, speed_of(dcb->baud_rate));
    t.c_cflag &= ~(CSIZE | PARENB | PARODD | CSTOPB);
    t.c_cflag |= CLOCAL | CREAD;
    t.c_cflag |= dcb->byte_size == 7 ? CS7 : dcb->byte_size == 6 ? CS6 : dcb->byte_size == 5 ? CS5 : CS8;
    if (dcb->parity == 1) t.c_cflag |= PARENB | PARODD;
    if (dcb->parity == 2) t.c_cflag |= PARENB;
    if (dcb->stop_bits == 2) t.c_cflag |= CSTOPB;
    if (tcsetattr(handle, TCSANOW, &t) != 0) return 0;
    PORT(handle)->state = *dcb;
    return 1;
}

int GetCommState(int handle, DCB *dcb)
{
    if (!PORT(handle)) return 0;
    *dcb = PORT(handle)->state;
    return 1;
}

int GetCommTimeouts(intptr_t handle, COMMTIMEOUTS *timeouts)
{
    if (!PORT(handle)) return 0;
    *timeouts = PORT(handle)->timeouts;
    return 1;
}

int SetCommTimeouts(int handle, COMMTIMEOUTS *timeouts)
{
    if (!PORT(handle)) return 0;
    PORT(handle)->timeouts = *timeouts;
    return 1;
}

int WriteFile(int handle, const char *buffer, int count, int *written, void *overlapped)
{
    int done = 0;
    *written = 0;
    if (!PORT(handle)) return 0;
    while (done < count) {
        ssize_t n = write(handle, buffer + done, count - done);
        if (n < 0) {
            if (errno == EINTR) continue;
            *written = done;
            return 0;
        }
        done += n;
    }
    *written = done;
    return 1;
}

static long now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000L + ts.tv_nsec / 1000000L;
}

/* Reads up to count bytes: ends when they are all in, when the total timeout passes, or when
 * the interval timeout passes between two bytes. No timeouts set: waits for all of them. */
int ReadFile(int handle, unsigned char *buffer, int count, int *read_count, void *overlapped)
{
    int got = 0;
    COMMTIMEOUTS to;
    long total, deadline;
    *read_count = 0;
    if (!PORT(handle)) return 0;
    to = PORT(handle)->timeouts;
    total = (long)to.total_multiplier * count + to.total_constant;
    deadline = now_ms() + total;
    while (got < count) {
        struct pollfd p = { handle, POLLIN, 0 };
        long wait = -1;
        if (total > 0) wait = deadline - now_ms();
        if (got > 0 && to.interval > 0 && (wait < 0 || wait > to.interval)) wait = to.interval;
        if (total > 0 && wait <= 0) break;
        int r = poll(&p, 1, (int)wait);
        if (r < 0 && errno == EINTR) continue;
        if (r <= 0) break;
        ssize_t n = read(handle, buffer + got, count - got);
        if (n < 0 && (errno == EINTR || errno == EAGAIN)) continue;
        if (n <= 0) break;
        got += n;
    }
    *read_count = got;
    return 1;
}

int ClearCommError(int handle, int *errors, COMSTAT *stat)
{
    int waiting = 0;
    if (!PORT(handle)) return 0;
    ioctl(handle, FIONREAD, &waiting);
    *errors = 0;
    memset(stat, 0, sizeof *stat);
    stat->in_que = waiting;
    return 1;
}

/* PURGE_TXABORT 1, PURGE_RXABORT 2, PURGE_TXCLEAR 4, PURGE_RXCLEAR 8 */
int PurgeComm(int handle, int flags)
{
    if (!PORT(handle)) return 0;
    if (flags & (2 | 8)) tcflush(handle, TCIFLUSH);
    if (flags & (1 | 4)) tcflush(handle, TCOFLUSH);
    return 1;
}
