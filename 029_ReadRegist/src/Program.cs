/*
 * Reads two registry string values and prints each as name=value, one from the current user hive
 * with a fallback text and one from the local machine hive that reports when it is missing.
 */
using System;
using Microsoft.Win32;

namespace ReadRegist
{
    class Program
    {
        static void Main(string[] args)
        {
            string regPath = @"Software\ZenleNor";
            RegistryKey baseKey = Registry.CurrentUser.OpenSubKey(regPath);
            string valueName = "Author";
            // A missing key or a missing value both print the same fallback text.
            string value = baseKey == null ? "不明" : (string)baseKey.GetValue(valueName, "不明");
            Console.Write("{0} : ", regPath);
            Console.WriteLine("{0}={1}", valueName, value);
            if (baseKey != null)
                baseKey.Close();

            regPath = @"Software\Microsoft\Internet Explorer\Version Vector";
            baseKey = Registry.LocalMachine.OpenSubKey(regPath);
            valueName = "IE";
            // With no default given, a missing value and a missing key both leave null, so one
            // check covers both.
            value = baseKey == null ? null : (string)baseKey.GetValue(valueName);
            if (null == value)
                Console.Write("{0} : {1}は存在しません", regPath, valueName);
            else
            {
                Console.Write("{0} : ", regPath);
                Console.WriteLine("{0}={1}", valueName, value);
            }
            // The key is closed only when it was opened.
            if (baseKey != null)
                baseKey.Close();
        }
    }
}
