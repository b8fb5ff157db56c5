/*
 * Prints a boolean, its negation and a boolean parsed from text to the console.
 */
using System;

namespace Bool
{
    class Program
    {
        static void Main(string[] args)
        {
            bool b = true;
            Console.WriteLine("b={0}", b);
            b = !b;
            Console.WriteLine("b={0}", b.ToString());
            // Parse ignores letter case, and any text other than true or false throws
            // FormatException.
            bool b1 = bool.Parse("true");
            Console.WriteLine("b1={0}", b1.ToString());
        }
    }
}
