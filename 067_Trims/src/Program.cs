using System;

namespace Trims
{
    class Program
    {
        static void Main(string[] args)
        {

            string ss;

            // まずはトリムなし
            Console.Write("文字列>");
            ss = Console.ReadLine();  // 文字列を入力
            // Null means input has ended, so there is nothing to trim.
            if (ss == null) {
                return;
            }
            Console.WriteLine("入力された文字列[" + ss + "]");

            // トリム開始
            string sss = ss.Trim();  // 前後の空白を除き
            Console.WriteLine("前後の空白を除去[" + sss + "]");

            string ssss = ss.TrimStart();    // 前の空白を除く
            Console.WriteLine("前の空白を除去[" + ssss + "]");

            string sssss = ss.TrimEnd();    // 後ろの空白を除く
            Console.WriteLine("後の空白を除去[" + sssss + "]");



            // 空白のほかにもトリムできます。

            Console.Write("文字列>");
            ss = Console.ReadLine();  // 文字列を入力
            if (ss == null) {
                return;
            }
            // Only these three characters are removed, so a tab or full-width space at either end
            // stays, unlike the parameterless Trim. Any run or mix counts, so " ;,ab; " becomes
            // "ab".
            char[] chars = { ' ', ';', ',' };
            Console.WriteLine("入力された文字列[" + ss + "]");

            // トリム開始
            sss = ss.Trim(chars);  // 前後の空白を除き
            Console.WriteLine("前後の空白を除去[" + sss + "]");

            ssss = ss.TrimStart(chars);    // 前の空白を除く
            Console.WriteLine("前の空白と;および,を除去[" + ssss + "]");

            sssss = ss.TrimEnd(chars);    // 後ろの空白を除く
            Console.WriteLine("後の空白と;および,を除去[" + sssss + "]");

        }
    }
}
