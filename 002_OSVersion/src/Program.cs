/*
 * Reads the operating system description once from Environment.OSVersion and prints its platform,
 * version string and service pack as three labelled lines on standard output.
 */
using System;

namespace OSVersion
{
    class Program
    {
        /// <summary>
        /// Command-line arguments are not used.
        /// </summary>
        static void Main(string[] args)
        {
            // OSの情報を取得する
            OperatingSystem os = Environment.OSVersion;

            // プラットフォーム=[プラットフォーム]
            // プラットフォームを列挙体で返す。
            Console.Out.WriteLine("プラットフォーム={0}", os.Platform.ToString());

            // バージョン=[バージョン]
            Console.Out.WriteLine("バージョン={0}", os.VersionString);

            // サービスパック=[サービスパック]
            Console.Out.WriteLine("サービスパック={0}", os.ServicePack);
        }
    }
}
