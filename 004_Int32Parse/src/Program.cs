/*
 * Parses a decimal string and a hexadecimal string into integers, printing each result to the
 * console.
 */
using System;
using System.Globalization;

namespace Int32Parse
{
    internal class Program
    {
        private static void Main(string[] args)
        {
            int i1 = int.Parse("123");

            Console.WriteLine("i1={0}", i1);

            // HexNumber reads "2A" as base 16, so it gives 2*16 + 10 = 42.
            int i2 = int.Parse("2A", NumberStyles.HexNumber);

            Console.WriteLine("i2={0}", i2);
        }
    }
}
