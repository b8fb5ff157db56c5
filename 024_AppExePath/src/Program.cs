/*
 * Writes the running program's base directory to the console once, then exits.
 */
using System;

namespace AppExePath
{
    internal class Program
    {
        private static void Main(string[] args)
        {
            // 実行中のプログラムを保管しているフォルダを取得
            var appExeDir = AppDomain.CurrentDomain.BaseDirectory;
            // The {0} placeholder is filled with appExeDir.
            Console.WriteLine("このプログラムは{0}で実行中", appExeDir);
        }
    }
}
