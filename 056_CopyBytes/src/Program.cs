/*
 * Asks for a source file name, stops if it does not exist, then copies it one byte at a time into
 * a destination file that is created or overwritten, and prints how many bytes were copied.
 */
using System;
using System.IO;

namespace CopyBytes {
    class Program {
        static void Main(string[] args) {
            Console.Write("入力ファイル名>");
            string src=Console.In.ReadLine();
            if (!File.Exists(src)) {
                Console.WriteLine("{0}は存在しません。", src);
                return;
            }
            FileStream fs1 =new FileStream(src, FileMode.Open);
            BinaryReader br = new BinaryReader(fs1);
            Console.Write("出力ファイル名>");
            string dst = Console.In.ReadLine();
            // FileMode.Create replaces any existing file with this name.
            FileStream fs2 = new FileStream(dst, FileMode.Create);
            BinaryWriter bw = new BinaryWriter(fs2);
            int i=0;
            while (true) {
                byte b;
                // The loop has no length check, so reaching the end of the input is detected only
                // through the exception from ReadByte.
                try {
                    b=br.ReadByte();
                } catch (EndOfStreamException) {
                    break;
                }
                bw.Write(b);
                // Counts the bytes written, which is the size of the source file once the loop
                // ends.
                i++;
            }
            fs1.Close();
            fs2.Close();
            Console.WriteLine("{0}バイトコピーしました。", i);
        }
    }
}
