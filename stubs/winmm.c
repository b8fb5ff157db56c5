/* Stand-in for winmm.dll on Linux, used by 063_MidiPlay under Mono.
   There is no MIDI device here: the output port opens with a nonzero handle, each
   short message is written on stderr in hex, and closing succeeds. */
#include <stdio.h>

int midiOutOpen(int *phmo, int uDeviceID, unsigned int dwCallback,
                unsigned int dwInstance, unsigned int dwFlags)
{
    *phmo = 1;
    return 0;
}

int midiOutShortMsg(int hmidiout, unsigned int dwMsg)
{
    fprintf(stderr, "midiOutShortMsg(0x%06X)\n", dwMsg);
    return 0;
}

int midiOutClose(int hmidiout)
{
    return 0;
}
