using System;
using System.IO;

namespace ChangeDir {
    class Program {
        static void Main(string[] args) {
            Console.Write("ディレクトリ名を入力してください>");

            /* コマンドラインから入力された文字列の取得 */
            String dir = Console.In.ReadLine();
            // Null means input has ended, so there is no folder to enter.
            if (dir == null) {
                return;
            }
            // systemライブラリ
            dir = dir.Trim();
            // An empty or whitespace-only name fails this check too, so the early return keeps
            // ChDir from being reached with a folder it cannot enter.
            if (!Directory.Exists(dir)) {
                Console.WriteLine("{0}は存在しません。", dir);
                return;
            }
            // VisualBasicライブラリ
            // カレントディレクトリの設定
            Microsoft.VisualBasic.FileSystem.ChDir(dir);

            Console.WriteLine("カレントディレクトリ");
            // This prints the absolute path, so a relative name typed earlier shows where it was
            // resolved.
            Console.WriteLine(Microsoft.VisualBasic.FileSystem.CurDir());
        }
    }
}
