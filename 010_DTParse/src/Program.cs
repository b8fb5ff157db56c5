using System;

namespace DTParse {
    internal class Program {
        private static void Main(string[] args) {
            DateTime dTime;

            for (; ; ) {
                Console.Out.Write("日付と時刻を入力してください>");
                string line = Console.In.ReadLine();
                // Null means input has ended, so quit rather than re-prompt forever.
                if (line == null) {
                    return;
                }
                line = line.Trim();
                try {
                    // Parsing follows the current culture's date and time conventions.
                    dTime = DateTime.Parse(line);
                }
                catch (FormatException) {
                    Console.Out.WriteLine("日付と時刻の書式が不正です。");
                    continue;
                }
                // The loop is left only after a successful parse, so dTime is assigned before it
                // is printed.
                break;
            }
            Console.Out.WriteLine(dTime.ToString());
        }
    }
}
