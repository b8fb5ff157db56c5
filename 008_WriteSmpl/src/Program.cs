using System;


namespace WriteSmpl
{
    class Program
    {
        static void Main(string[] args)
        {
            System.Console.Out.WriteLine("Hello, .NET Framework");
            System.Console.WriteLine("こんにちは");
            double value1 = 123.45;
            // Uses current culture formatting, so 123.45 may print as 123,45.
            System.Console.WriteLine(value1);
            DateTime value2 = DateTime.Now;
            System.Console.WriteLine(value2);
            // Write adds no newline, so both strings print joined on one line.
            System.Console.Write("なんとか");
            System.Console.Write("かんとか");
        }
    }

}
