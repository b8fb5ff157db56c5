/*
 * Prints hash codes for equal strings, equal integers, and a float and double both written as
 * 123.45, showing that equal values of one type give equal hash codes.
 */
using System;

namespace Hash
{
    class Program
    {
        static void Main(string[] args)
        {
            string v1 = "Hello Dogs!";
            string v2 = "Hello Dogs!";

            Console.WriteLine("{0}のハッシュコード={1}", v1, v1.GetHashCode());
            Console.WriteLine("{0}のハッシュコード={1}", v2, v2.GetHashCode());

            int a = 123;
            int b = 123;
            // An int's hash code is the int itself, so both lines print 123.
            Console.WriteLine("v1({0}):{1}", a, a.GetHashCode());
            Console.WriteLine("v2({0}):{1}", b, b.GetHashCode());

            float f1 = 123.45f;
            double d1 = 123.45;
            // X8 shows each hash as eight hex digits, which makes the float and double hashes
            // easier to compare.
            Console.WriteLine("f1({0}):0x{1:X8}", f1, f1.GetHashCode());
            Console.WriteLine("d1({0}):0x{1:X8}", d1, d1.GetHashCode());
        }
    }
}
