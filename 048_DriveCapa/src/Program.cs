/*
 * Prompts until a drive name both constructs a DriveInfo and reports ready, then prints the
 * drive's total and free space in kilobytes.
 */
using System;
using System.IO;

namespace DriveCapa {
	class Program {

		static void Main(string[] args) {
			string driveName;
			DriveInfo dInfo;

			while(true) {
				Console.Write("ドライブ名を入力してください>");
				driveName = Console.In.ReadLine();
				// Null means input has ended, so the program exits without printing anything.
				if(driveName == null) {
					return;
				}
				try {
					dInfo = new DriveInfo(driveName.Trim());
				}
				catch(Exception) {
					Console.Write("ドライブ{0}は利用できません。", driveName);
					continue;
				}
				if(!dInfo.IsReady) {
					Console.Write("ドライブ{0}は利用できません。", driveName);
					continue;
				}
				break;
			}

            // Integer division truncates, so 1536 bytes prints 1.
            Console.WriteLine("全容量{0}(KB)" , dInfo.TotalSize / 1024);
            Console.WriteLine("空き容量{0}(KB)", dInfo.TotalFreeSpace / 1024);
			
        }
	}
}
