/*
 * Reads a year from the console, prompting again until the input is an integer from 1 to 9999,
 * then prints whether that year is a leap year by calling DateTime.IsLeapYear.
 */
using System;

namespace LeapYear {
    class Program {
        static void Main(string[] args) {
            int year;
            for (; ; ) {
                Console.Out.Write("年を入力してください>");
                String line = Console.In.ReadLine();
                try {
                    // Trim lets surrounding spaces through. Non-numeric text raises
                    // FormatException and values beyond int range raise OverflowException, and
                    // both lead back to the prompt.
                    year = Convert.ToInt32(line.Trim());
                } catch (FormatException) {
                    Console.Out.WriteLine("正しい年の値ではありません。");
                    continue;
                } catch (OverflowException) {
                    Console.Out.WriteLine("正しい年の値ではありません。");
                    continue;
                }
                // DateTime.IsLeapYear only accepts years 1 to 9999 and throws
                // ArgumentOutOfRangeException outside that range.
                if (year < 1 || year > 9999) {
                    Console.Out.WriteLine("正しい年の値ではありません。");
                    continue;
                }
                break;
            }
            if (DateTime.IsLeapYear(year)) {
                Console.Out.WriteLine("{0}年は閏年です。", year);
            } else {
                Console.Out.WriteLine("{0}年は閏年ではありません。", year);
            }
        }
    }
}
