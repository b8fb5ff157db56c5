/*
 * Prints a string's UTF-16 char count before and after appending a line break and three letters.
 */
using System;

namespace StrLength
{
  class Program
  {
    static void Main(string[] args)
    {
      string str = "ABCあいう";
      // strという文字列の長さを変数iに入れてくださいね
      int i = str.Length;
      Console.WriteLine("{0}の長さ:{1}", str, i);

      str += "\r\nXYZ"; // \r\nで改行してますね
      // Now 11: the original 6 plus \r, \n and XYZ, each counting as one char.
      i = str.Length;
      Console.WriteLine("{0}の長さ:{1}", str, i);
    }
  }
}
