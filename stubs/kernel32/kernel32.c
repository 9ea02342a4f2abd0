/* Stand-in for GetTickCount of kernel32, a Windows DLL that Mono can't load here.
   Built into libkernel32.so beside ChipherLabTest.exe, it answers the program's
   Declare Function GetTickCount Lib "kernel32": milliseconds from a monotonic clock. */
#include <time.h>

unsigned int GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (unsigned int)(now.tv_sec * 1000ULL + now.tv_nsec / 1000000);
}
