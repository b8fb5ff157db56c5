using System;
using System.IO;

namespace Dirls
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("パス名を入力してください>");
            string path = Console.In.ReadLine();
            // Null means input has ended, so there is no path to list.
            if (path == null)
            {
                return;
            }
            // Trimming lets stray spaces around a typed path still match.
            path = path.Trim();
            if (Directory.Exists(path) == false)
            {
                Console.WriteLine("{0}は存在しません。", path);
                return;
            }

            // Lists only files directly inside the folder, not subfolders or their contents.
            string[] fileEntries = Directory.GetFiles(path);
            foreach (string fileName in fileEntries)
            {
                Console.WriteLine(fileName);
            }
        }
    }
}
