/*
 * Prints each of three characters with its char.ToLower and char.ToUpper results, one console line
 * apiece.
 */
using System;
namespace ToLowUpper {
    class Program {
        static void Main(string[] args) {
            char c1 = 'X', c2 = '1', c3 = 'β';

            Console.WriteLine("{0}の小文字＝{1},大文字＝{2}",
                c1, char.ToLower(c1), char.ToUpper(c1));

            // A digit has no case, so both conversions return '1' unchanged.
            Console.WriteLine("{0}の小文字＝{1},大文字＝{2}",
                c2, char.ToLower(c2), char.ToUpper(c2));

            Console.WriteLine("{0}の小文字＝{1},大文字＝{2}",
                c3, char.ToLower(c3), char.ToUpper(c3));
        }
    }
}
