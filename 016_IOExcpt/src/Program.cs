/*
 * Reads one 32-bit integer from a fixed file path and prints it; a missing file prints a message
 * and exits, while a failed read reports the error and prints 0.
 */
using System;
using System.IO;

namespace IOExcpt
{
    class Program
    {
        static void Main(string[] args)
        {
            string fname = "/work/sample.dat";

            FileStream fs = null;
            try {
                fs = new FileStream(fname, FileMode.Open);
            } catch (FileNotFoundException) {
                Console.WriteLine("ファイル{0}がありません。", fname);
                return;
            }

            BinaryReader br = null;
            int data = 0;
            try {
                br = new BinaryReader(fs);
                // A file shorter than four bytes throws EndOfStreamException, an IOException, so
                // data keeps 0.
                data = br.ReadInt32();
            }
            catch (IOException e) {
                Console.WriteLine("IOエラーが発生しました。:{0}", e.Message);
            }
            finally {
                fs.Close();
            }
            Console.WriteLine("{0}を読み込みました。", data);
        }
    }
}
