/*
 * Prints the current local date and time to the console in five standard formats, each line
 * labelled with the method used.
 */
using System;

namespace DTFormat
{
    class Program
    {
        static void Main(string[] args)
        {
            // The time is read once, so all five lines show the same instant; the exact text of
            // each format follows the current culture.
            DateTime now = DateTime.Now;
            Console.WriteLine( "LongDateString={0}", now.ToLongDateString() );
            Console.WriteLine( "LongTimeString={0}", now.ToLongTimeString() );
            Console.WriteLine( "ShortDateString={0}", now.ToShortDateString() );
            Console.WriteLine( "ShortTimeString={0}", now.ToShortTimeString() );
            Console.WriteLine( "ToString={0}", now.ToString() );
        }
    }
}
