/*
 * Writes an Author string value under the current user's Software\TipsC# registry key, creating
 * the key if absent, then flushes and releases it.
 */
using System;
using Microsoft.Win32;

namespace WriteRegist
{
    class Program
    {
        static void Main(string[] args)
        {
            //创建或打开注册表中Software\TipsC#表项
            RegistryKey softWare,defKey;
            softWare=Registry.CurrentUser;
            defKey=softWare.CreateSubKey(@"Software\TipsC#");

            //在表项下创建或写入值
            defKey.SetValue("Author",@"A.Sample",RegistryValueKind.String);
            // Flush writes the pending change to disk before Close releases the key handle.
            defKey.Flush();
            defKey.Close();
        }
    }
}
