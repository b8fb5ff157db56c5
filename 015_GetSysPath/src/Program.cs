/*
 * Reads the system directory path and prints it, labeled, to the console.
 */
using System;

namespace GetSysPath
{
    class Program
    {
        static void Main(string[] args)
        {
            String strDir = Environment.SystemDirectory;
            // The path replaces the {0} placeholder in the label.
            Console.WriteLine("システムフォルダ:{0}", strDir);
        }
    }
}
