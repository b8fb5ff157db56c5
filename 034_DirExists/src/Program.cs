using System;
using System.IO;

namespace DirExists {
    class Program {
        static void Main(string[] args) {
            Console.Write("ディレクトリ名を入力してください>");
            string dirName = Console.In.ReadLine();
            // Null means input has ended, so there is no name to check.
            if (dirName == null) {
                return;
            }
            // Trim drops surrounding spaces, so " foo " checks "foo".
            dirName = dirName.Trim();

            // ディレクトリの存在をチェック

            if (Directory.Exists(dirName)) {
                Console.WriteLine("{0}は存在します。", dirName);
            }
            else {
                Console.WriteLine("{0}は存在しません。", dirName);
            }
        }
    }
}
