/*
 * Asks for an existing file's path and a new name, then renames the file with the Visual Basic
 * FileSystem helper, printing any failure instead of crashing.
 */
using Microsoft.VisualBasic;
using System;
using System.IO;

namespace RenameFile
{
    class Program
    {
        static void Main(string[] args)
        {
            // ファイル名を入力してください。
            Console.Write("ファイル名を入力してください>");
            string fileName = Console.In.ReadLine();
            fileName = fileName.Trim();

            // File.Exists is false for directories as well, so only an existing file reaches the
            // rename prompt.
            if (!File.Exists(fileName))
            {
                Console.WriteLine("{0}は存在しません。", fileName);
                return;
            }

            // 変更後のファイル名を入力してください。
            Console.Write("変更後のファイル名を入力してください>");
            string newFileName = Console.In.ReadLine();
            newFileName = newFileName.Trim();

            try
            {
                // Any exception from the rename is written out in full.
                FileSystem.Rename(fileName, newFileName);
            }
            catch(Exception e)
            {
                Console.WriteLine(e);
                return;
            }
        }
    }
}
