/* Stand-in for the LAN-to-I2C converter box: a TCP server on 127.0.0.1 that serves the client
   library stand-in (libLANIICMS.so), one client at a time, and prints a line for each request.
   Usage: converter [PORT [SLAVE ...]], SLAVE an 8-bit hex bus address (default 40 and A0).
   Standard input plays the world outside the network: "irq 0|1" sets the IRQ input's level,
   "write ADDR HEX" is an outside master writing to ADDR, "read N" prints the slave buffer. */
#include <netinet/in.h>
#include <poll.h>
#include <stdarg.h>
#include <stddef.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>
#include "laniic.h"

#define MAX_SLAVES 128

struct settings {
    unsigned mode, own, irq_mode, scl;
    unsigned char shar[6], gar[4], subr[4], ip[4];
    unsigned tcp, udp;
};

static const struct settings factory = {
    1, 0xFE, 0, 100000, {0, 0, 0, 0, 0, 0}, {192, 168, 1, 1}, {255, 255, 255, 0},
    {192, 168, 1, 100}, 5000, 3000
};
static struct settings box, saved;
static struct {
    unsigned addr, pointer;
    unsigned char regs[256];
} slaves[MAX_SLAVES];
static int slave_count, irq_level = 1;
static unsigned char memory[65536], slave_buf[2048];
static char out[LANIIC_LINE];
static int listener = -1, client = -1;

static int listen_on(unsigned port)
{
    struct sockaddr_in addr = {.sin_family = AF_INET, .sin_port = htons(port),
                               .sin_addr.s_addr = htonl(INADDR_LOOPBACK)};
    int one = 1, fd = socket(AF_INET, SOCK_STREAM, 0);
    setsockopt(fd, SOL_SOCKET, SO_REUSEADDR, &one, sizeof one);
    if (bind(fd, (struct sockaddr *)&addr, sizeof addr) || listen(fd, 1)) {
        perror("converter: listen");
        exit(1);
    }
    printf("listening on 127.0.0.1:%u\n", port);
    return fd;
}

static void send_line(const char *format, ...)
{
    va_list args;
    int n;
    va_start(args, format);
    n = vsnprintf(out, sizeof out - 1, format, args);
    va_end(args);
    out[n++] = '\n';
    if (client >= 0)
        send(client, out, n, MSG_NOSIGNAL);
}

static int find_slave(unsigned addr)
{
    for (int i = 0; i < slave_count; i++)
        if (slaves[i].addr == addr)
            return i;
    return -1;
}

/* A memory access of width bytes at addr: 0 when it lies inside the 64 KiB. */
static int outside_memory(unsigned long addr, unsigned long width)
{
    return addr + width > sizeof memory;
}

static unsigned long load(unsigned addr, int width)
{
    unsigned long value = 0;
    while (width--)
        value = value << 8 | memory[addr + width];
    return value;
}

static void reinit(void)
{
    close(client);
    client = -1;
    close(listener);
    listener = listen_on(box.tcp);
}

/* Serves one request "SEQ NAME ARG..." and answers "SEQ CODE VALUE...". */
static void serve(char *request)
{
    unsigned long seq = strtoul(request, &request, 10);
    static unsigned char bytes[65536];
    char name[32] = "", *last = strrchr(request, ' ');
    unsigned a = 0, b = 0, c[6] = {0};
    int i, s, width = 0;
    size_t n;

    printf("request:%s\n", request);
    sscanf(request, "%31s %u %u", name, &a, &b);
    n = last ? unhex(last + 1, bytes, sizeof bytes) : 0; /* a request's data comes last, in hex */
    s = find_slave(a);
    if (!strcmp(name, "setmode")) {
        if (a >= 1 && a <= 3) {
            box.mode = a;
            box.own = b;
        }
        send_line("%lu 0 %u %u", seq, box.mode, box.own);
    } else if (!strcmp(name, "seti2cslvaddr")) {
        box.own = a;
        send_line("%lu 0 %u", seq, box.own);
    } else if (!strcmp(name, "resetirq")) {
        box.irq_mode = a;
        send_line("%lu 0 %u", seq, box.irq_mode);
    } else if (!strcmp(name, "setscl")) {
        box.scl = a;
        send_line("%lu 0", seq);
    } else if (!strcmp(name, "getscl")) {
        send_line("%lu 0 %u", seq, box.scl);
    } else if (!strcmp(name, "chkslvaddr")) {
        send_line("%lu 0 %d", seq, s >= 0);
    } else if (!strcmp(name, "scani2c")) {
        for (i = 0; i < slave_count; i++)
            bytes[i] = slaves[i].addr;
        send_line("%lu 0 %s", seq, hex(bytes, slave_count));
    } else if (!strcmp(name, "writei2cslavebuf")) {
        /* writei2cslavebuf EVENT HEX: what an outside master will read */
        memcpy(slave_buf, bytes, n < sizeof slave_buf ? n : sizeof slave_buf);
        if (a == 1)
            printf("interrupt output raised\n");
        send_line("%lu 0", seq);
    } else if ((!strcmp(name, "writei2c") || !strcmp(name, "readi2c")) && s < 0) {
        send_line("%lu %d", seq, LANIIC_NO_ACK);
    } else if (!strcmp(name, "writei2c")) {
        /* writei2c ADDR HEX: the first byte sets the register pointer */
        if (n)
            slaves[s].pointer = bytes[0];
        for (i = 1; i < (int)n; i++)
            slaves[s].regs[slaves[s].pointer++ & 0xFF] = bytes[i];
        slaves[s].pointer &= 0xFF;
        send_line("%lu 0 0", seq);
    } else if (!strcmp(name, "readi2c")) {
        /* readi2c ADDR COUNT */
        for (i = 0; i < (int)b && i < (int)sizeof bytes; i++)
            bytes[i] = slaves[s].regs[slaves[s].pointer++ & 0xFF];
        slaves[s].pointer &= 0xFF;
        send_line("%lu 0 0 %s", seq, hex(bytes, i));
    } else if (!strncmp(name, "memwr", 5) || !strncmp(name, "memrd", 5)) {
        width = name[5] == '8' ? 1 : name[5] == '1' ? 2 : name[5] == '3' ? 4 : 0;
        if (outside_memory(a, width ? (size_t)width : name[3] == 'w' ? n : b))
            send_line("%lu %d", seq, LANIIC_ADDRESS_ERROR);
        else if (name[3] == 'w') {
            /* memwrNNbit ADDR VALUE, little-endian; memwrblock ADDR HEX */
            for (i = 0; i < width; i++)
                memory[a + i] = b >> 8 * i;
            if (!width)
                memcpy(memory + a, bytes, n);
            send_line("%lu 0", seq);
        } else if (width)
            send_line("%lu 0 %lu", seq, load(a, width));
        else
            send_line("%lu 0 %s", seq, hex(memory + a, b));
    } else if (!strcmp(name, "setgar") || !strcmp(name, "setsubr") || !strcmp(name, "setip") ||
               !strcmp(name, "setshar")) {
        unsigned char *field = !strcmp(name, "setgar") ? box.gar : !strcmp(name, "setsubr") ? box.subr
                              : !strcmp(name, "setip") ? box.ip : box.shar;
        sscanf(request, "%*s %u %u %u %u %u %u", c, c + 1, c + 2, c + 3, c + 4, c + 5);
        for (i = 0; i < (field == box.shar ? 6 : 4); i++)
            field[i] = c[i];
        send_line("%lu 0", seq);
    } else if (!strcmp(name, "settcpport") || !strcmp(name, "setudpport")) {
        *(name[3] == 't' ? &box.tcp : &box.udp) = a;
        send_line("%lu 0", seq);
    } else if (!strcmp(name, "getnetconfig")) {
        unsigned char cfg[25] = {0};
        memcpy(cfg, box.shar, 6);
        for (i = 0; i < 4; i++) {
            cfg[11 - i] = box.gar[i];
            cfg[15 - i] = box.subr[i];
            cfg[19 - i] = box.ip[i];
        }
        cfg[20] = box.tcp & 0xFF;
        cfg[21] = box.tcp >> 8;
        cfg[22] = box.udp & 0xFF;
        cfg[23] = box.udp >> 8;
        send_line("%lu 0 %s", seq, hex(cfg, sizeof cfg));
    } else if (!strcmp(name, "loadfactoryconfig")) {
        memcpy(box.shar, factory.shar, sizeof box - offsetof(struct settings, shar));
        send_line("%lu 0", seq);
    } else if (!strcmp(name, "savesettings") || !strcmp(name, "resetsettings")) {
        if (name[0] == 's')
            saved = box;
        else
            box = saved;
        send_line("%lu 0", seq);
    } else if (!strcmp(name, "reinit")) {
        send_line("%lu 0", seq);
        reinit();
    } else
        send_line("%lu %d", seq, LANIIC_BAD_REQUEST);
}

/* A line from standard input: the outside world's side of the box. */
static void outside(char *command)
{
    static unsigned char bytes[LANIIC_LINE / 2];
    char data[LANIIC_LINE] = "";
    unsigned a = 0;
    int level, n;

    if (sscanf(command, "irq %d", &level) == 1) {
        /* mode 1 takes the falling edge, mode 2 the rising one */
        if (level != irq_level && box.irq_mode == (level ? 2u : 1u)) {
            send_line("E IRQ");
            printf("interrupt sent\n");
        }
        irq_level = level;
    } else if (sscanf(command, "write %x %s", &a, data) == 2) {
        n = unhex(data, bytes, sizeof bytes);
        if (box.mode == 2 && ((a & 0xFE) == (box.own & 0xFE) || (a == 0 && box.own & 1))) {
            send_line("E SLAVE %s", hex(bytes, n));
            printf("slave data sent: %d byte(s)\n", n);
        } else
            printf("no acknowledge from the box at %02X\n", a);
    } else if (sscanf(command, "read %d", &n) == 1) {
        if (n > (int)sizeof slave_buf)
            n = sizeof slave_buf;
        printf("slave buffer: %s\n", hex(slave_buf, n > 0 ? n : 0));
    } else
        printf("unknown command: %s\n", command);
}

/* Reads what fd has, and hands each whole line to handle; -1 once fd is closed. */
struct lines {
    char text[LANIIC_LINE];
    size_t len;
};

static int read_lines(int fd, struct lines *in, void (*handle)(char *))
{
    char *start = in->text, *end;
    ssize_t n = read(fd, in->text + in->len, sizeof in->text - 1 - in->len);
    if (n <= 0) {
        in->len = 0;
        return -1;
    }
    in->len += n;
    in->text[in->len] = 0;
    while ((end = strchr(start, '\n'))) {
        *end = 0;
        handle(start);
        start = end + 1;
    }
    in->len -= start - in->text;
    memmove(in->text, start, in->len + 1);
    return 0;
}

int main(int argc, char **argv)
{
    static struct lines from_client, from_input;
    int input = 0;

    setvbuf(stdout, NULL, _IOLBF, 0);
    box = saved = factory;
    for (int i = 2; i < argc && slave_count < MAX_SLAVES; i++)
        slaves[slave_count++].addr = strtoul(argv[i], NULL, 16);
    if (argc <= 2) {
        slaves[slave_count++].addr = 0x40;
        slaves[slave_count++].addr = 0xA0;
    }
    listener = listen_on(argc > 1 ? strtoul(argv[1], NULL, 10) : 5000);
    for (;;) {
        struct pollfd fds[2] = {{client >= 0 ? client : listener, POLLIN, 0}, {input, POLLIN, 0}};
        poll(fds, input < 0 ? 1 : 2, -1);
        if (input >= 0 && fds[1].revents && read_lines(input, &from_input, outside))
            input = -1; /* no more input: stop polling it */
        if (!fds[0].revents)
            continue;
        if (client < 0) {
            client = accept(listener, NULL, NULL);
            printf("client connected\n");
        } else if (read_lines(client, &from_client, serve)) {
            close(client);
            client = -1;
            printf("client disconnected\n");
        }
    }
}
