/* Stand-in for kernel32's RtlMoveMemory, built as libkernel32.so, as fmMain's CopyMemory Declare
   passes it: the destination a pointer, the source a 32-bit address by value. */
#include <stdint.h>
#include <string.h>

void RtlMoveMemory(void *dest, uint32_t src, int len)
{
    memmove(dest, (const void *)(uintptr_t)src, len);
}
