/*
 * Opens a binary file, reads a 32-bit integer and then a double from its start, prints both, and
 * closes the stream.
 */
using System;
using System.IO;

namespace ReadValue
{
    internal class Program
    {
        static void Main(string[] args)
        {
            string path = @"\work/sample.dat";

            // FileMode.Open requires an existing file and throws otherwise.
            FileStream fs = new FileStream(path, FileMode.Open);
            BinaryReader br = new BinaryReader(fs);

            // ファイルの先頭にある整数値を読み込む
            int i = br.ReadInt32();

            // 整数値に続く実数値を読み込む
            double d = br.ReadDouble();

            Console.WriteLine("{0}と{1}を読み込みました。", i, d);

            fs.Close();
        }
    }
}
