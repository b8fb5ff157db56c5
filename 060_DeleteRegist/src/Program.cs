/*
 * Deletes a subkey tree under the current user's Software key, then reopens Software read-only and
 * checks its subkey names to report whether the target is gone.
 */
using System;
using Microsoft.Win32;
namespace DeleteRegist
{
    class Program
    {
        static void Main(string[] args)
        {
            // 削除対象レジストリキー
            string keyName = "Software";
            // Opened writable because deleting a subtree needs write access to the parent.
            RegistryKey key = Registry.CurrentUser.OpenSubKey(keyName, true);
            string targetRegistryName = "DNetTips";
            try
            {
                // Throws if the subkey is absent or cannot be removed; the catch reports either
                // case.
                key.DeleteSubKeyTree(targetRegistryName);
            }
            catch
            {
                Console.WriteLine("{0}は削除できません（存在しない可能性があります）。", targetRegistryName);
            }
            key.Close();
            // Reopened without write access, which is enough to list names.
            key = Registry.CurrentUser.OpenSubKey(keyName);
            string[] subKeys = key.GetSubKeyNames();
            key.Close();
            bool isDelete = true;
            foreach (string registryName in subKeys)
            {
                // Prefix match, so a sibling such as DNetTips2 also sets isDelete to false.
                if (registryName.StartsWith(targetRegistryName))
                {
                    isDelete = false;
                }
            }
            if(isDelete)
            {
                Console.WriteLine("{0}は削除されました。", targetRegistryName);
            }
            else
            {
                Console.WriteLine("{0}は存在します。", targetRegistryName);
            }
        }
    }
}
