/*
 * Prints a fixed string, then a three-character slice of it.
 */
using System; // 名前空間の利用を簡潔にするためのusing

namespace SubStr
{
    class Program
    {
        static void Main(string[] args)
        {
            string s = "Hello, Dogs"; // 対象となる文字列の変数宣言
            Console.WriteLine("最初の文字列：" + s);
            // Start index 7 is 'D', so three characters yield "Dog".
            string ss = s.Substring(7, 3); // 部分文字列の変数宣言
            Console.WriteLine("取り出した文字列：" + ss);
        }
    }
}
