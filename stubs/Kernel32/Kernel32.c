/* Stand-in for the two Windows Kernel32 timer calls the T-Pad program declares
   (QueryPerformanceCounter/QueryPerformanceFrequency, 002_TPad/src/frmMain.vb).
   Mono finds it for Lib "Kernel32" as libKernel32.so beside the exe.
   The counter is CLOCK_MONOTONIC in 100 ns ticks, so the frequency is 10,000,000. */
#include <stdint.h>
#include <time.h>

int QueryPerformanceCounter(int64_t *count)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    *count = (int64_t)ts.tv_sec * 10000000 + ts.tv_nsec / 100;
    return 1;
}

int QueryPerformanceFrequency(int64_t *freq)
{
    *freq = 10000000;
    return 1;
}
