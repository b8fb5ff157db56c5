using System;


// 入力された文字列をコードを付け加えて表示する
namespace ChrArray
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("文字列>");
            string str = Console.ReadLine();
            // Null means input has ended, so there is nothing to list.
            if (str == null)
            {
                return;
            }
            char[] chr = str.ToCharArray();//chr宣言&代入

            foreach (char c in chr)//foreach文 chrから1つずつ取り出し&cに代入
            {
                // Each UTF-16 unit prints separately, so a surrogate pair prints as two lines; 'A'
                // gives A:0x0041.
                Console.WriteLine("{0}:0x{1:X4} ", c,(int)c);//int型に変換して出力
            }
        }
    }
}
