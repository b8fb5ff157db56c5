/*
 * Asks for an existing file's path and a destination path, moves the file with File.Move, and
 * prints a confirmation if the destination exists afterwards.
 */
using System;
using System.IO;

namespace FMove
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("ファイル名を入力してください>");
            string oldname=System.Console.In.ReadLine();
            // Trimming drops stray spaces around a typed path before the existence check.
            oldname=oldname.Trim();

            if(! System.IO.File.Exists(oldname))
            {
                Console.WriteLine("{0}は存在しません。",oldname);
                return;
            }

            Console.Write("移動後のファイル名を入力してください>");
            string newname=System.Console.In.ReadLine();
            newname=newname.Trim();

            // File.Move throws an IOException if newname already exists, so the program stops here
            // without printing the message below.
            System.IO.File.Move(oldname,newname);
            if(System.IO.File.Exists(newname))
            {
                Console.WriteLine("{0}を{1}にしました。",oldname,newname);
            }
        }
    }
}
