/*
 * Parses two number strings into doubles and prints each value.
 */
using System;

namespace DblSample
{
    class Program
    {
        static void Main(string[] args)
        {
            double d1 = Double.Parse("123.45");
            Console.WriteLine("d1={0}", d1);
            // The leading zero may be omitted; the exponent scales 0.98765 by 10², giving 98.765.
            double d2 = Double.Parse(".98765e02");
            Console.WriteLine("d2={0}", d2);
        }
    }
}
