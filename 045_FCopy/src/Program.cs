/*
 * Copies one file: reads a source path, stops if no file exists there, then reads a destination
 * path and copies to it.
 */
using System;
using System.IO;

namespace FCopy
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("ファイル名を入力してください>");
            string filenameFrom = Console.In.ReadLine();
            filenameFrom = filenameFrom.Trim();
            if (!File.Exists(filenameFrom))
            {
                Console.WriteLine("{0}は存在しません。", filenameFrom);
                return;
            }
            Console.Write("コピー後のファイル名を入力してください>");
            string filenameTo = Console.In.ReadLine();
            filenameTo = filenameTo.Trim();
            // Without the overwrite flag, an existing destination file makes this throw
            // IOException.
            File.Copy(filenameFrom, filenameTo);
            if (File.Exists(filenameTo))
            {
                Console.WriteLine("コピーして{0}を作りました。",filenameTo );
            }

        }
    }
}
