/*
 * Prints a fixed timestamp, then shifts it by ten days and one hour twice: first with one
 * TimeSpan, then with separate day and hour additions.
 */
using System;

namespace DTAdd
{
    class Program
    {
        static void Main(string[] args)
        {
            DateTime dt1 = new DateTime(2005, 10, 10, 2, 31, 42);
            Console.Out.Write(dt1.ToLongDateString());
            Console.Out.WriteLine(dt1.ToLongTimeString());

            Console.Out.WriteLine("10日と1時間経過すると...");
            TimeSpan aTimeSpan = new TimeSpan(10, 1, 0, 0);
            // DateTime is immutable, so the result must be reassigned: 2005-10-10 02:31:42 becomes
            // 2005-10-20 03:31:42.
            dt1 = dt1.Add(aTimeSpan);

            Console.Out.Write(dt1.ToLongDateString());
            Console.Out.WriteLine(dt1.ToLongTimeString());

            Console.Out.WriteLine("さらに10日と1時間経過すると...");
            DateTime dt2 = dt1.AddDays(10);
            // Together with AddDays this yields 2005-10-30 04:31:42.
            dt2 = dt2.AddHours(1);

            Console.Out.Write(dt2.ToLongDateString());
            Console.Out.WriteLine(dt2.ToLongTimeString());
        }
    }
}
