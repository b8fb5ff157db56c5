/*
 * Plays five Windows alert sounds in turn through user32's MessageBeep, pausing half a second
 * after each.
 */
using System.Runtime.InteropServices;

namespace APICall
{
    class Program
    {
        const int MB_OK = 0x00000000;
        const int MB_ICONHAND = 0x00000010;
        const int MB_ICONQUESTION = 0x00000020;
        const int MB_ICONEXCLAMATION = 0x00000030;
        const int MB_ICONASTERISK = 0x00000040;
        /// <summary>
        /// The int constants pass to this uint parameter without casts because they are
        /// non-negative compile-time constants.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern int MessageBeep(uint type);
        static void Main(string[] args)
        {
            MessageBeep(MB_OK);
            // MessageBeep returns before its sound finishes, so this pause keeps the next sound
            // from cutting it off.
            System.Threading.Thread.Sleep(500);
            MessageBeep(MB_ICONHAND);
            System.Threading.Thread.Sleep(500);
            MessageBeep(MB_ICONQUESTION);
            System.Threading.Thread.Sleep(500);
            MessageBeep(MB_ICONEXCLAMATION);
            System.Threading.Thread.Sleep(500);
            MessageBeep(MB_ICONASTERISK);
            System.Threading.Thread.Sleep(500);
        }
    }
}
