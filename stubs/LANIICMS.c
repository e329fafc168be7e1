/* Stand-in for the converter's Windows client library LANIICMS.dll, built as libLANIICMS.so.
   It exports the functions that fmMain.vb calls, with the signatures of their Declare lines,
   and is a TCP client of the converter stand-in (stubs/converter): every call but initnetiic,
   geterrorstring, connect, connected and disconnect sends one request line and waits for its
   answer; a reader thread takes the answers and the box's events, and calls the callbacks. */
#define _GNU_SOURCE
#include <errno.h>
#include <fcntl.h>
#include <netdb.h>
#include <poll.h>
#include <pthread.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <sys/socket.h>
#include <sys/syscall.h>
#include <time.h>
#include <unistd.h>
#include "laniic.h"

#define SLAVE_MAX 65536

typedef void (*irq_callback)(void);
typedef void (*slave_callback)(uint32_t data, uint16_t size);

static irq_callback irq_cb;
static slave_callback slave_cb;
static unsigned char *slave_data; /* below 4 GiB: SlaveCallBack gets its address as a UInt32 */
static int sock = -1, open_;      /* open_ is 0 once the box has dropped the connection */
static pthread_t reader;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t answered = PTHREAD_COND_INITIALIZER;
static unsigned long sent, got;   /* sequence numbers of the last request and the last answer */
static char answer[LANIIC_LINE], line[LANIIC_LINE];

static const char *const error_text[] = {
    "OK", "NOT CONNECTED", "TIME OUT", "CONNECTION FAILED", "NO ACKNOWLEDGE", "ADDRESS ERROR",
    "BAD REQUEST"
};

char *geterrorstring(unsigned code)
{
    /* Mono frees a returned string with free() */
    return strdup(code < sizeof error_text / sizeof *error_text ? error_text[code] : "UNKNOWN ERROR");
}

static void *low_alloc(size_t size)
{
#ifdef MAP_32BIT
    void *p = mmap(NULL, size, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    return p == MAP_FAILED ? NULL : p;
#else
    for (uintptr_t hint = 0x10000000; hint + size <= 0x100000000; hint += 0x10000000) {
        void *p = mmap((void *)hint, size, PROT_READ | PROT_WRITE,
                       MAP_PRIVATE | MAP_ANONYMOUS | MAP_FIXED_NOREPLACE, -1, 0);
        if (p == (void *)hint)
            return p;
        if (p != MAP_FAILED)
            munmap(p, size);
    }
    return NULL;
#endif
}

unsigned initnetiic(irq_callback irq, slave_callback slave, const char *id)
{
    unsigned hash = 0;
    irq_cb = irq;
    slave_cb = slave;
    if (!slave_data && !(slave_data = low_alloc(SLAVE_MAX)))
        return 0;
    while (*id)
        hash = hash * 31 + (unsigned char)*id++;
    return 0xC000 | (hash & 0x3FFF); /* a registered window message's range */
}

static void event(const char *what)
{
    if (!strncmp(what, "IRQ", 3) && irq_cb)
        irq_cb();
    else if (!strncmp(what, "SLAVE ", 6) && slave_cb)
        slave_cb((uint32_t)(uintptr_t)slave_data, unhex(what + 6, slave_data, SLAVE_MAX - 1));
}

static void *read_events(void *arg)
{
    FILE *in = fdopen(dup(sock), "r");
    char *text = NULL;
    size_t cap = 0;
    (void)arg;
    while (getline(&text, &cap, in) > 0) {
        if (text[0] == 'E') {
            event(text + 2);
            continue;
        }
        pthread_mutex_lock(&lock);
        snprintf(answer, sizeof answer, "%s", text);
        got = strtoul(text, NULL, 10);
        pthread_cond_broadcast(&answered);
        pthread_mutex_unlock(&lock);
    }
    pthread_mutex_lock(&lock);
    open_ = 0;
    pthread_cond_broadcast(&answered);
    pthread_mutex_unlock(&lock);
    free(text);
    fclose(in);
    return NULL;
}

/* Sends "SEQ" and the formatted request, waits for its answer at most timeout ms; returns the
   answer's code, and points *values at what follows the code. */
static unsigned request(unsigned timeout, const char **values, const char *format, ...)
{
    va_list args;
    struct timespec until;
    unsigned code = LANIIC_TIMEOUT;
    char *end;
    int n, rc = 0;

    pthread_mutex_lock(&lock);
    if (sock < 0 || !open_) {
        pthread_mutex_unlock(&lock);
        return LANIIC_NOT_CONNECTED;
    }
    n = sprintf(line, "%lu ", ++sent);
    va_start(args, format);
    n += vsnprintf(line + n, sizeof line - n - 1, format, args);
    va_end(args);
    line[n++] = '\n';
    if (send(sock, line, n, MSG_NOSIGNAL) != n)
        open_ = 0;
    clock_gettime(CLOCK_REALTIME, &until);
    until.tv_sec += timeout / 1000;
    until.tv_nsec += timeout % 1000 * 1000000L;
    if (until.tv_nsec >= 1000000000L) {
        until.tv_sec++;
        until.tv_nsec -= 1000000000L;
    }
    while (open_ && got != sent && rc != ETIMEDOUT)
        rc = pthread_cond_timedwait(&answered, &lock, &until);
    if (got == sent) {
        code = strtoul(strchr(answer, ' ') + 1, &end, 10);
        *values = end + (*end == ' ');
    } else if (!open_)
        code = LANIIC_NOT_CONNECTED;
    pthread_mutex_unlock(&lock);
    return code;
}

unsigned disconnect(void)
{
    if (sock < 0)
        return LANIIC_NOT_CONNECTED;
    shutdown(sock, SHUT_RDWR);
    pthread_join(reader, NULL);
    close(sock);
    sock = -1;
    return LANIIC_OK;
}

unsigned connected(void)
{
    return sock >= 0 && open_ ? LANIIC_OK : LANIIC_NOT_CONNECTED;
}

/* Exported as "connect"; the socket's own connect is reached through its system call. */
unsigned connect_to_box(const char *host, int port, unsigned timeout) __asm__("connect");
unsigned connect_to_box(const char *host, int port, unsigned timeout)
{
    struct addrinfo hints = {.ai_family = AF_INET, .ai_socktype = SOCK_STREAM}, *addr;
    struct pollfd wait = {.events = POLLOUT};
    int fd, err = 0;
    socklen_t len = sizeof err;
    char service[16];

    disconnect();
    snprintf(service, sizeof service, "%d", port);
    if (getaddrinfo(host, service, &hints, &addr))
        return LANIIC_CONNECT_FAILED;
    fd = socket(AF_INET, SOCK_STREAM, 0);
    fcntl(fd, F_SETFL, O_NONBLOCK);
    if (syscall(SYS_connect, fd, addr->ai_addr, addr->ai_addrlen) && errno != EINPROGRESS)
        err = errno;
    freeaddrinfo(addr);
    wait.fd = fd;
    if (!err && (poll(&wait, 1, timeout) != 1 || getsockopt(fd, SOL_SOCKET, SO_ERROR, &err, &len)))
        err = ETIMEDOUT;
    if (err) {
        close(fd);
        return LANIIC_CONNECT_FAILED;
    }
    fcntl(fd, F_SETFL, 0);
    sock = fd;
    open_ = 1;
    pthread_create(&reader, NULL, read_events, NULL);
    return LANIIC_OK;
}

/* The I2C master, the box's mode and slave side */

unsigned setmode(unsigned char *mode, unsigned char *addr, unsigned timeout)
{
    const char *v;
    unsigned m, a, code = request(timeout, &v, "setmode %u %u", *mode, *addr);
    if (!code && sscanf(v, "%u %u", &m, &a) == 2) {
        *mode = m;
        *addr = a;
    }
    return code;
}

unsigned seti2cslvaddr(unsigned char *addr, unsigned timeout)
{
    const char *v;
    unsigned a, code = request(timeout, &v, "seti2cslvaddr %u", *addr);
    if (!code && sscanf(v, "%u", &a) == 1)
        *addr = a;
    return code;
}

unsigned resetirq(unsigned char *mode, unsigned timeout)
{
    const char *v;
    unsigned m, code = request(timeout, &v, "resetirq %u", *mode);
    if (!code && sscanf(v, "%u", &m) == 1)
        *mode = m;
    return code;
}

unsigned setscl(uint32_t freq, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "setscl %u", freq);
}

unsigned getscl(uint32_t *freq, unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "getscl");
    if (!code)
        sscanf(v, "%u", freq);
    return code;
}

unsigned writei2c(unsigned char addr, const unsigned char *data, uint16_t size, uint16_t *status,
                  unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "writei2c %u %s", addr, hex(data, size));
    if (!code)
        sscanf(v, "%hu", status);
    return code;
}

unsigned readi2c(unsigned char addr, unsigned char *data, uint16_t *size, uint16_t *status,
                 unsigned timeout)
{
    const char *v;
    int at = 0;
    unsigned code = request(timeout, &v, "readi2c %u %u", addr, *size);
    if (!code && sscanf(v, "%hu %n", status, &at) == 1)
        *size = unhex(v + at, data, *size);
    return code;
}

unsigned chkslvaddr(unsigned char addr, unsigned char *present, unsigned timeout)
{
    const char *v;
    unsigned p, code = request(timeout, &v, "chkslvaddr %u", addr);
    if (!code && sscanf(v, "%u", &p) == 1)
        *present = p;
    return code;
}

unsigned scani2c(unsigned char *addrs, unsigned char *count, unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "scani2c");
    if (!code)
        *count = unhex(v, addrs, 128);
    return code;
}

unsigned writei2cslavebuf(const unsigned char *data, uint16_t size, unsigned char event,
                          unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "writei2cslavebuf %u %s", event, hex(data, size));
}

/* The box's memory */

static unsigned memwrite(const char *name, uint32_t addr, uint32_t value, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "%s %u %u", name, addr, value);
}

unsigned memwr8bit(uint32_t addr, unsigned char value, unsigned timeout)
{
    return memwrite("memwr8bit", addr, value, timeout);
}

unsigned memwr16bit(uint32_t addr, uint32_t value, unsigned timeout)
{
    return memwrite("memwr16bit", addr, value, timeout);
}

unsigned memwr32bit(uint32_t addr, uint32_t value, unsigned timeout)
{
    return memwrite("memwr32bit", addr, value, timeout);
}

unsigned memwrblock(uint32_t addr, const unsigned char *data, uint32_t size, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "memwrblock %u %s", addr, hex(data, size));
}

static unsigned memread(const char *name, uint32_t addr, uint32_t *value, unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "%s %u", name, addr);
    if (!code)
        sscanf(v, "%u", value);
    return code;
}

unsigned memrd8bit(uint32_t addr, unsigned char *value, unsigned timeout)
{
    uint32_t wide;
    unsigned code = memread("memrd8bit", addr, &wide, timeout);
    if (!code)
        *value = wide;
    return code;
}

unsigned memrd16bit(uint32_t addr, uint32_t *value, unsigned timeout)
{
    return memread("memrd16bit", addr, value, timeout);
}

unsigned memrd32bit(uint32_t addr, uint32_t *value, unsigned timeout)
{
    return memread("memrd32bit", addr, value, timeout);
}

unsigned memrdblock(uint32_t addr, unsigned char *data, uint32_t *size, unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "memrdblock %u %u", addr, *size);
    if (!code)
        *size = unhex(v, data, *size);
    return code;
}

/* The network configuration and the saved settings */

static unsigned address(const char *name, unsigned a, unsigned b, unsigned c, unsigned d,
                        unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "%s %u %u %u %u", name, a, b, c, d);
}

unsigned setgar(unsigned char a, unsigned char b, unsigned char c, unsigned char d, unsigned timeout)
{
    return address("setgar", a, b, c, d, timeout);
}

unsigned setsubr(unsigned char a, unsigned char b, unsigned char c, unsigned char d, unsigned timeout)
{
    return address("setsubr", a, b, c, d, timeout);
}

unsigned setip(unsigned char a, unsigned char b, unsigned char c, unsigned char d, unsigned timeout)
{
    return address("setip", a, b, c, d, timeout);
}

unsigned setshar(unsigned char a, unsigned char b, unsigned char c, unsigned char d,
                 unsigned char e, unsigned char f, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "setshar %u %u %u %u %u %u", a, b, c, d, e, f);
}

unsigned settcpport(uint32_t port, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "settcpport %u", port);
}

unsigned setudpport(uint32_t port, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "setudpport %u", port);
}

unsigned getnetconfig(unsigned char *config, unsigned timeout)
{
    const char *v;
    unsigned code = request(timeout, &v, "getnetconfig");
    if (!code)
        unhex(v, config, 25);
    return code;
}

static unsigned order(const char *name, unsigned timeout)
{
    const char *v;
    return request(timeout, &v, "%s", name);
}

unsigned loadfactoryconfig(unsigned timeout)
{
    return order("loadfactoryconfig", timeout);
}

unsigned savesettings(unsigned timeout)
{
    return order("savesettings", timeout);
}

unsigned resetsettings(unsigned timeout)
{
    return order("resetsettings", timeout);
}

unsigned reinit(unsigned timeout)
{
    return order("reinit", timeout);
}
