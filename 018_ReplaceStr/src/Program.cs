/*
 * Prints a string before and after replacing "World" with "Dogs", first every occurrence with
 * Replace, then only the first with IndexOf and Substring.
 */
using System;

namespace ReplaceStr {
    class Program {
        static void Main(string[] args) {
            string org = "Hello, World";
            Console.WriteLine("最初の文字列：" + org);
            string rpl = org.Replace("World", "Dogs");
            Console.WriteLine("置換後の文字列：" + rpl);

            string org2 = "Hello, World, World, World!";
            Console.WriteLine("最初の文字列：" + org2);
            int index = org2.IndexOf("World");
            // Here index is 7, and index + 5 skips the five letters of "World", giving "Hello,
            // Dogs, World, World!".
            string rpl2 = org2.Substring(0, index) + "Dogs" + org2.Substring(index + 5);
            Console.WriteLine("置換後の文字列：" + rpl2);
        }
    }
}
