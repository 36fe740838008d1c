/* Stand-in for winmm.dll's PlaySound (the treadmill's sound line is a device, and winmm.dll is
   Windows only). Mono passes the wave image only up to its first zero byte, so nothing is
   played: each call prints one line to standard error, so each tone sent can be counted. */
#include <stdio.h>

int PlaySound(const char *data, void *hMod, int flags)
{
    (void)data;
    (void)hMod;
    fprintf(stderr, "PlaySound: tone sent (flags %d)\n", flags);
    fflush(stderr);
    return 1;
}
