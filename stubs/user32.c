/* Stand-in for user32.dll on Linux, used by 003_APICall under Mono.
   There is no sound device here: MessageBeep writes the beep type it was asked for
   on stderr and returns nonzero, as a successful beep does. */
#include <stdio.h>

int MessageBeep(unsigned int type)
{
    fprintf(stderr, "MessageBeep(0x%08X)\n", type);
    return 1;
}
