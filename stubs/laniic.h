/* Shared by the stand-ins libLANIICMS.so and converter: the error codes that the converter
   answers with and that geterrorstring turns into text, and the hex text of data. The wire
   format is one text line a message: a request "SEQ NAME ARG...", its answer
   "SEQ CODE VALUE...", and the events "E IRQ" and "E SLAVE HEX"; data goes last, in hex, "-"
   when empty. */
#include <stdio.h>
enum {
    LANIIC_OK,
    LANIIC_NOT_CONNECTED,
    LANIIC_TIMEOUT,
    LANIIC_CONNECT_FAILED,
    LANIIC_NO_ACK,
    LANIIC_ADDRESS_ERROR,
    LANIIC_BAD_REQUEST
};

#define LANIIC_LINE (2 * 65536 + 64)

/* Reads the bytes of hex text, two digits a byte, at most max of them. */
static size_t unhex(const char *s, unsigned char *out, size_t max)
{
    size_t n = 0;
    unsigned b;
    while (n < max && sscanf(s + 2 * n, "%2x", &b) == 1 && s[2 * n + 1] > ' ')
        out[n++] = b;
    return n;
}

static const char *hex(const unsigned char *p, size_t n)
{
    static char text[LANIIC_LINE];
    if (2 * n >= sizeof text)
        n = 0;
    for (size_t i = 0; i < n; i++)
        sprintf(text + 2 * i, "%02X", p[i]);
    return n ? text : "-";
}
