/*
 * Creates three DateTime values and prints each one's long date and long time on one console line,
 * formatted by the current culture.
 */
using System;

namespace DTSmpl
{
    class Program
    {
        static void Main(string[] args)
        {
            //年、月、日、時、分、秒を指定して、DateTime構造体のインスタンスを取得
            System.DateTime dt1 = new DateTime(2010, 9, 8, 7, 6, 5);
            //年、月、日を指定して、DateTime構造体のインスタンスを取得
            System.DateTime dt2 = new DateTime(2011, 11, 12);
            //時、分、秒だけを指定して、DateTime構造体のインスタンスを取得
            System.DateTime dt3 = new DateTime(1, 1, 1, 1, 0, 0);

            //表示
            System.Console.Out.Write("dt1 日付={0}", dt1.ToLongDateString());
            // Write leaves the line open, so this time joins the date.
            System.Console.Out.WriteLine(" 時刻={0}", dt1.ToLongTimeString());
            System.Console.Out.Write("dt2 日付={0}", dt2.ToLongDateString());
            // dt2 has no time part, so this prints midnight.
            System.Console.Out.WriteLine(" 時刻={0}", dt2.ToLongTimeString());
            System.Console.Out.Write("dt3 日付={0}", dt3.ToLongDateString());
            // dt3's date part is year 1, January 1.
            System.Console.Out.WriteLine(" 時刻={0}", dt3.ToLongTimeString());
        }
    }
}
