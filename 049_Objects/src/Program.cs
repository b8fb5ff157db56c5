/*
 * Prints the default string forms of a plain object and of a Circle to the console.
 */
using System;

namespace Objects
{
    class Program
    {
        static void Main(string[] args)
        {   //  Objectの文字列を表示
            object a = new object();
            Console.WriteLine("文字列表現=" + a.ToString());
            //  Circleの文字列を表示
            a = new Circle(2.0);
            // Circle does not override ToString, so this prints its full type name,
            // Objects.Circle.
            Console.WriteLine("文字列表現=" + a.ToString());
        }
    }
}
