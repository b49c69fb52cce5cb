/* Stand-in for winmm.dll's PlaySoundA: the sound device is not rebuilt, so it plays nothing and
   reports the sound's file name and flags on standard error. Mono loads it as libwinmm.so. */
#include <stdio.h>

int PlaySoundA(const char *lpszName, int hModule, int dwFlags)
{
    fprintf(stderr, "PlaySound: %s (flags 0x%X)\n", lpszName ? lpszName : "", dwFlags);
    fflush(stderr);
    return 1;
}
