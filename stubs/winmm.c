/* Stand-in for winmm.dll, Windows' sound library, which Mono loads as libwinmm.so for
   Lib "winmm.dll". No sound device is driven: PlaySound writes the name of the sound it was
   asked to play to stderr and reports success. */
#include <stdio.h>

int PlaySound(const char *name, int module, int flags)
{
    fprintf(stderr, "PlaySound: %s\n", name ? name : "");
    return 1;
}
