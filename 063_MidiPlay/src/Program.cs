using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace MidiPlay
{
    class Program
    {
        /// <summary>
        /// Device ID -1 selects the MIDI Mapper rather than a numbered port.
        /// </summary>
        const int MIDIMAPPER = -1;   // use default midi device

        // import Windows multimedia DLL functions
        [DllImport("winmm.DLL", EntryPoint = "midiOutOpen")]
        private static extern int midiOutOpen(ref int phmo, int uDeviceID,
            uint dwCallback, uint dwInstance, uint dwFlags);
        [DllImport("winmm.DLL", EntryPoint = "midiOutShortMsg")]
        private static extern int midiOutShortMsg(int hmidiout, uint dwMsg);
        [DllImport("winmm.DLL", EntryPoint = "midiOutClose")]
        private static extern int midiOutClose(int hmidiout);

        /// <summary>
        /// Stays 0 if midiOutOpen fails, since its result code is not checked.
        /// </summary>
        static private int hMidi = 0;       // handle to Microsoft MIDI Mapper

        private static void PlayNote(uint note, int duration)
        {
            // play the specified note over the specified duration
            UInt32 op = 0x600090;   // note on
            // Short message packs status in the low byte, note in the next byte and velocity in
            // the third; 0x600090 is note-on, channel 1, velocity 0x60, so note 60 gives 0x603C90.
            op = op + (note << 8);
            midiOutShortMsg(hMidi, op);
            Thread.Sleep(duration);
            // Note-off on channel 1 with velocity 0; the note must fit in 0-127 or it spills into
            // the velocity byte.
            op = 0x000080;   // note off
            op = op + (note << 8);
            midiOutShortMsg(hMidi, op);
        }

        static void Main(string[] args)
        {
            // open MIDI Mapper
            midiOutOpen(ref hMidi, MIDIMAPPER, 0, 0, 0);

            // play some notes
            PlayNote(60, 500);

            PlayNote(64, 500);

            PlayNote(67, 500);
            // close Midi Mapper
            midiOutClose(hMidi);
        }
    }
}
