/*
 * Looks up five special folders through the Visual Basic SpecialDirectories helper and prints each
 * path to the console after its label.
 */
using System;

namespace SpecialDir
{
    class Program
    {
        static void Main(string[] args)
        {

            //special directory
            string desktop = Microsoft.VisualBasic.FileIO.SpecialDirectories.Desktop;
            Console.WriteLine("デスクトップ:{0}", desktop);

            string myDataDir = Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments;
            Console.WriteLine("MyDocuments:{0}",myDataDir);

            string user = Microsoft.VisualBasic.FileIO.SpecialDirectories.CurrentUserApplicationData;
            Console.WriteLine("現在のユーザーデータ:{0}", user);

            string all = Microsoft.VisualBasic.FileIO.SpecialDirectories.AllUsersApplicationData;
            Console.WriteLine("すべてのユーザーデータ:{0}", all);

            string tempDir = Microsoft.VisualBasic.FileIO.SpecialDirectories.Temp;
            // Placeholder {0} receives the path returned just above.
            Console.WriteLine("Tempフォルダ(1):{0}", tempDir);

        }
    }
}
