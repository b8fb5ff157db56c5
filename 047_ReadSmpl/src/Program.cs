/*
 * Reads a name, one character code and an integer from the console, asking again until the integer
 * parses, then prints the code and the integer.
 */
using System;

namespace ReadSmpl
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("名前を入力してください>");
            var name = Console.ReadLine(); // 試しに name を使ったりはしない

            Console.Write("文字を入力してください>");
            // The rest of this line, newline included, stays unread, so the first ReadLine below
            // gets it; if that is empty, the error message shows once.
            var ch = Console.Read(); // 文字の数値を得る

            var num = default(int);
            while (true) {
                Console.Write("整数を入力してください>");
                string line = Console.ReadLine();
                // Null means input has ended.
                if (line == null) {
                    return;
                }
                try {
                    num = Convert.ToInt32(line.Trim());
                    break;
                }
                catch (FormatException) {
                    Console.WriteLine("正しい整数ではありません");
                }
                catch (OverflowException) {
                    Console.WriteLine("正しい整数ではありません");
                }
            }
            // ch is the character code, e.g. 97 for "a".
            Console.Write("x={0} v={1}", ch, num);

        }
    }
}
