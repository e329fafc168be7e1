/* Shared by the stand-ins libLANIICMS.so and converter: the error codes that the converter
   answers with and that geterrorstring turns into text. The converter's wire format is one
   text line a message: a request "SEQ NAME ARG...", its answer "SEQ CODE VALUE...", and the
   events "E IRQ" and "E SLAVE HEX". */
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
