/*
 * Prints a Japanese string, then its third character by index.
 */
using System;

namespace Chars
{
    class Program
    {
        static void Main(string[] args)
        {
            string str = "Aはアルファベット文字";
            Console.WriteLine("元の文字列：" + str);
            // Zero-based index 2 yields ア.
            Console.WriteLine("3番目の文字：" + str[2]);
        }
    }
}
