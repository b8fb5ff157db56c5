/*
 * Asks for a drive name until FileSystem.ChDrive accepts it, then prints the current directory.
 */
using System;
using Microsoft.VisualBasic;

namespace ChangeDrive
{
    class Program
    {
        static void Main(string[] args)
        {
            bool isLooped = true;

            while (isLooped)
            {

                Console.Write("ドライブ名を入力してください>");
                string drivename = Console.In.ReadLine();
                // Null means input has ended, and returning avoids prompting forever.
                if (drivename == null)
                {
                    return;
                }
                try
                {
                    // A failure skips the next line, leaving isLooped true so the prompt repeats.
                    FileSystem.ChDrive(drivename.Trim());
                    isLooped = false;
                }
                catch (Exception)
                {
                    Console.Write("ドライブ{0}に変更できません。", drivename);
                }
            }
            Console.WriteLine("カレントディレクトリ");
            Console.WriteLine(FileSystem.CurDir());
        }
    }
}
