/* Stand-in for GetTickCount of Windows' kernel32.dll, which VelbeFen declares with
   Declare Function ... Lib "kernel32". Mono finds this libkernel32.so beside the program.
   Milliseconds since an arbitrary start, from a monotonic clock. */
#include <time.h>

unsigned int GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (unsigned int)(now.tv_sec * 1000ULL + now.tv_nsec / 1000000);
}
