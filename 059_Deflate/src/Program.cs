/*
 * Prompts for a file name, reads the whole file into memory and writes it Deflate-compressed to a
 * second named file, then reports both sizes. It then decompresses that file back into a buffer
 * and saves the result under a third name. Compression and decompression use the same output path,
 * so the compressing stream is closed before the file is reopened for reading.
 */
using System;
using System.IO;
using System.IO.Compression;

namespace Deflate
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.Write("入力ファイル名>");
            string input = Console.In.ReadLine();

            if (!File.Exists(input))
            {
                Console.WriteLine("{0}は存在しません。", input);
                return;
            }

            // ファイルを開く
            FileStream infile = new FileStream(input, FileMode.Open);
            long size = infile.Length;
            byte[] instrm = new byte[size];

            // 入力ストリームを byte[] に変換
            int len = infile.Read(instrm, 0, (int)size);
            // A single Read may return fewer bytes than requested; any shortfall is treated as a
            // failed load and ends the program.
            if (len != size)
            {
                infile.Close();
                Console.WriteLine("ファイルの読み込みに失敗しました。");
                return;
            }
            infile.Close();

            // 出力ストリーム
            Console.Write("出力ファイル名>");
            string output = Console.In.ReadLine();

            FileStream outfile = new FileStream(output, FileMode.Create);

            // DeflateStream のオブジェクトを作成（圧縮）
            DeflateStream df;

            try
            {
                // Passing true leaves outfile open, so closing df flushes the final compressed
                // data while outfile.Length can still be read for the size report.
                df = new DeflateStream(outfile, CompressionMode.Compress, true);
                df.Write(instrm, 0, instrm.Length);
                df.Close();

                Console.WriteLine("元のサイズ: {0}, 圧縮後のサイズ: {1}", instrm.Length, outfile.Length);
            }
            catch (Exception ex)
            {
                Console.WriteLine("例外が発生しました。{0}", ex.Message);
                outfile.Close();
                return;
            }

            outfile.Close();

            Console.Write("展開後のファイル名>");
            string expanded = Console.In.ReadLine();

            FileStream inputByCompressedData = new FileStream(output, FileMode.Open);

            try
            {
                DeflateStream compressedData = new DeflateStream(inputByCompressedData, CompressionMode.Decompress);

                // The extra 100 bytes are headroom because each read asks for 100 bytes past the
                // current offset; for a 500-byte original the buffer is 600 bytes, and a read at
                // offset 500 still fits.
                var outputByUncompressedData = new byte[instrm.Length + 100];
                var len2 = ReadAllBytesFromStream(compressedData, outputByUncompressedData);
                Console.WriteLine("展開後のサイズ{0}（バイト）", len2);
                compressedData.Close();

                // Only len2 bytes are written, so the unused tail of the buffer is not saved.
                FileStream saveUncompressedData = new FileStream(expanded, FileMode.Create);
                saveUncompressedData.Write(outputByUncompressedData, 0, len2);
                saveUncompressedData.Close();
            }
            catch (Exception ex)
            {
                Console.WriteLine("例外が発生しました。{0}", ex.Message);
                inputByCompressedData.Close();
                return;
            }
        }

        /// <summary>
        /// Calls Read in 100-byte requests, placing each chunk after the previous one, until Read
        /// returns 0 at end of stream, and returns the total count. The buffer needs at least
        /// offset+100 bytes of room at every call, or Read throws.
        /// </summary>
        public static int ReadAllBytesFromStream(Stream stream, byte[] buffer)
        {
            // Reads all bytes from a stream.
            int offset = 0;
            int totalCount = 0;
            while (true)
            {

                int bytesRead = stream.Read(buffer, offset, 100);
                if (bytesRead == 0)
                {
                    break;
                }
                offset += bytesRead;
                totalCount += bytesRead;
            }

            return totalCount;
        }

    }
}
