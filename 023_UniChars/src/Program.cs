/*
 * Prints a Latin letter, a digit and a CJK ideograph, each on its own line.
 */
using System;

namespace UniChars
{
    class Program
    {
        static void Main(string[] args)
        {
            char unicodeChar = 'X';
            char unicodeChar2 = '1';
            // This ideograph fits in one UTF-16 char, so no surrogate pair is needed.
            char unicodeChar3 = '日';
            Console.WriteLine(unicodeChar);
            Console.WriteLine(unicodeChar2);
            Console.WriteLine(unicodeChar3);
        }
    }
}
