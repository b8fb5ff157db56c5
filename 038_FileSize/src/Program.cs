/*
 * Asks for a file name, trims it, and either reports that the file does not exist or opens it
 * read-only and prints its length in bytes.
 */
using System;
using System.IO;

namespace FileSize
{
    class Program
    {
        static void Main(string[] args)
        {
            //ファイル名の入力
            Console.Write("ファイル名を入力してください>");
            string filename = Console.In.ReadLine();
            filename = filename.Trim();

            //ファイルチェック
            if(!File.Exists(filename))
            {
                Console.WriteLine("{0}は存在しません。",filename);
                return;
            }

            //ファイルサイズの取得
            FileStream fs = new FileStream(filename, FileMode.Open, FileAccess.Read);
            // Length gives the byte count without reading the contents.
            long filesize = fs.Length;
            Console.WriteLine("{0}のサイズは{1}バイト",filename,filesize);
            fs.Close();
        }
    }
}
