/*
 * Asks for an input file, reads it whole into memory, gzip-compresses it to a second file and
 * reports both sizes, then reopens that compressed file, decompresses it and writes the result to
 * a third file. Its length in bytes sizes both the read buffer and the decompression buffer.
 */
using System;
using System.IO;
using System.IO.Compression;

namespace GZipUnzip
{
    class Program
    {
        /// <summary>
        /// Calls Read for up to 100 bytes at a time at an advancing offset until it returns 0, and
        /// returns the sum. The buffer needs 100 free bytes past the data, or Read throws. Example:
        /// 250 bytes into a 350-byte buffer reads at offsets 0, 100, 200, then 250, which fits.
        /// </summary>
        public static int ReadAllBytesFromStream(Stream stream, byte[] buffer)
        {
            int offset = 0;
            int totalCount = 0;

            while (true)
            {
                int bytesRead = stream.Read(buffer, offset, 100);

                if (bytesRead == 0) break;

                offset += bytesRead;
                totalCount += bytesRead;
            }

            return totalCount;
        }

        static void Main(string[] args)
        {
            Console.Write("入力ファイル名>");
            string fileName = Console.In.ReadLine();
            if(!File.Exists(fileName))
            {
                Console.WriteLine("{0}は存在しません。",fileName);
                return;
            }
            FileStream fs = new FileStream(fileName,FileMode.Open);
            long length = fs.Length;
            byte[] buffer = new byte[length];
            // A single Read must return the whole file, otherwise the program stops.
            int read = fs.Read(buffer,0,(int)length);
            if(read != length)
            {
                fs.Close();
                Console.WriteLine("ファイルの読み込みに失敗しました。");
                return;
            }
            fs.Close();
            Console.Write("出力ファイル名>");
            string outName = Console.In.ReadLine();
            FileStream outFs = new FileStream(outName,FileMode.Create);
            try
            {
                // With leaveOpen true, closing the gzip stream flushes the compressed data but
                // leaves outFs open, so its Length below is the compressed size.
                GZipStream zipStream = new GZipStream(outFs, CompressionMode.Compress, true);
                Console.WriteLine("Compression");

                zipStream.Write(buffer, 0, (int)length);
                zipStream.Close();

                Console.WriteLine(

                    "Original size: {0}, Compressed size: {1}",
                    buffer.Length, 
                    outFs.Length);

                outFs.Close();
            }
            catch(Exception e)
            {
                Console.WriteLine("例外が発生しました。{0}",e.Message);
                outFs.Close();
                return;
            }
            Console.Write("展開後のファイル名>");
            string inName = Console.In.ReadLine();
            // Reopens the compressed file just written, not the file named for the output.
            FileStream compFs = new FileStream(outName, FileMode.Open);
            try
            {
                GZipStream zipStream = new GZipStream(compFs, CompressionMode.Decompress);
                Console.WriteLine("Decompression");

                // The 100 extra bytes leave room for the final 100-byte Read.
                byte[] decomp = new byte[length + 100];
                int dataRead = ReadAllBytesFromStream(zipStream,decomp);
                zipStream.Close();
                Console.WriteLine("zipStream Closed");

                FileStream decompFs = new FileStream(inName, FileMode.Create);
                decompFs.Write(decomp, 0, dataRead);
                decompFs.Close();

            }
            catch (Exception e)
            {
                Console.WriteLine("例外が発生しました。{0}", e.Message);
                compFs.Close();
                return;
            }

        }
    }
}
