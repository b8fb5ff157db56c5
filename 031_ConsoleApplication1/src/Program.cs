/*
 * Boxes a number, a point and a string into one array and prints each.
 */
using System;
using System.Windows;

namespace ConsoleApplication1
{
    class Program
    {
        static void Main(string[] args)
        {
            object[] values = new object[5];
            values[0] = 12.345;
            Point p = new Point(10.0, 20.0);
            values[1] = p;
            string text = "Hello .NET Framework";
            values[2] = text;

            foreach (object o in values)
            {
                // The two unset slots are null, which WriteLine prints as empty lines.
                Console.WriteLine(o);
            }  

        }
    }
}
