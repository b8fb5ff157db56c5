/*
 * Reads two console lines and prints each as entered and after Trim, TrimStart and TrimEnd, first
 * removing whitespace and then removing only spaces, semicolons and commas.
 */
using System;

namespace Trims
{
    class Program
    {
        static void Main(string[] args)
        {

            string str;

            // まずはトリムなし
            Console.Write("文字列>");
            str = Console.ReadLine();  // 文字列を入力
            // Null means input has ended, so there is nothing to trim.
            if (str == null) {
                return;
            }
            // The brackets make any leading or trailing blanks visible in the output.
            Console.WriteLine("入力された文字列[" + str + "]");

            // トリム開始
            string trimmed = str.Trim();  // 前後の空白を除き
            Console.WriteLine("前後の空白を除去[" + trimmed + "]");

            // str itself is unchanged by Trim, so each trim starts again from the full input.
            string trimmedStart = str.TrimStart();    // 前の空白を除く
            Console.WriteLine("前の空白を除去[" + trimmedStart + "]");

            string trimmedEnd = str.TrimEnd();    // 後ろの空白を除く
            Console.WriteLine("後の空白を除去[" + trimmedEnd + "]");



            // 空白のほかにもトリムできます。

            Console.Write("文字列>");
            str = Console.ReadLine();  // 文字列を入力
            if (str == null) {
                return;
            }
            // The second round trims only these three characters, so tabs stay; for example " ;a,
            // " gives "a", "a, " and " ;a" for the three trims.
            char[] chars = { ' ', ';', ',' };
            Console.WriteLine("入力された文字列[" + str + "]");

            // トリム開始
            trimmed = str.Trim(chars);  // 前後の空白を除き
            Console.WriteLine("前後の空白を除去[" + trimmed + "]");

            trimmedStart = str.TrimStart(chars);    // 前の空白を除く
            Console.WriteLine("前の空白と;および,を除去[" + trimmedStart + "]");

            trimmedEnd = str.TrimEnd(chars);    // 後ろの空白を除く
            Console.WriteLine("後の空白と;および,を除去[" + trimmedEnd + "]");

        }
    }
}
