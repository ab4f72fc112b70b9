/* Stand-in for the Windows kernel32 DLL under Mono: only Sleep, which Form1 declares, sleeping for real. */
#include <stdint.h>
#include <time.h>

void Sleep(uint32_t dwMilliseconds)
{
    struct timespec delay = { dwMilliseconds / 1000, (dwMilliseconds % 1000) * 1000000L };
    nanosleep(&delay, NULL);
}
