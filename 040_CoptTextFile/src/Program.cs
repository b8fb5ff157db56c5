/*
 * Copies a text file line by line into another file, both named at the console, then prints the
 * number of lines copied.
 */
using System;
using System.IO;

namespace CoptTextFile
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("入力ファイル名>");
            string IFName = Console.In.ReadLine();
            // Returns before asking for an output name if the input file is missing.
            if(!File.Exists(IFName))
            {
                Console.WriteLine("{0}は存在しません。", IFName);
                return;
            }

            Console.Write("出力ファイル名>");
            string OFName = Console.In.ReadLine();
            StreamReader msr = new StreamReader(IFName);
            StreamWriter ofs = new StreamWriter(OFName);

            int n = 0;
            while (true)
            {
                string str = msr.ReadLine();
                // ReadLine returns null only at end of file.
                if (str == null) break;
                // Writes each line with the system newline.
                ofs.WriteLine(str);
                ++n;
            }
            msr.Close();
            ofs.Close();

            Console.WriteLine("{0}行コピーしました。", n);
        }
    }
}
