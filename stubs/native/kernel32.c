/* Stand-in for kernel32's GetTickCount (globals.GetTickCount, Declare ... Lib "kernel32"),
   which Mono looks up as libkernel32.so: milliseconds from a monotonic clock, as a 32-bit count
   that wraps as kernel32's does. */
#include <stdint.h>
#include <time.h>

uint32_t GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (uint32_t)((int64_t)ts.tv_sec * 1000 + ts.tv_nsec / 1000000);
}
