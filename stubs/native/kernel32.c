/* Stand-in for the two kernel32.dll functions that AutoVerUp declares (GetTickCount, Sleep).
   Windows' kernel32 is not to be had here; Mono loads this libkernel32.so from beside the exe. */
#include <time.h>
#include <unistd.h>

/* Milliseconds since the machine started, as a 32-bit count that wraps. */
unsigned int GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (unsigned int)(ts.tv_sec * 1000ULL + ts.tv_nsec / 1000000);
}

void Sleep(unsigned int ms)
{
    usleep(ms * 1000U);
}
