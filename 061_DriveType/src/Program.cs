/*
 * Prompts for a drive name until the Windows GetDriveType call returns without throwing, then
 * prints a label for the returned code. End of input exits without printing anything.
 */
using System;
using System.Runtime.InteropServices;

namespace DriveType {
	class Program {
		const int DRIVE_UNKNOWN = 0;
		const int DRIVE_NO_ROOT_DIR = 1;
		const int DRIVE_REMOVABLE = 2;
		const int DRIVE_FIXED = 3;
		const int DRIVE_REMOTE = 4;
		const int DRIVE_CDROM = 5;
		const int DRIVE_RAMDISK = 6;

		[DllImport("kernel32.dll")]
			static extern uint GetDriveType(string nDrive);


		static void Main(string[] args) {
			string drive;
			int d;

			while (true) {
				Console.Out.Write("ドライブ名を入力してください>");
				drive = Console.In.ReadLine();
				// ReadLine returns null once input ends, so the program stops instead of looping.
				if (drive == null) {
					return;
				}
				drive = drive.Trim();
				try {
					// The uint result is cast to int so the switch can match the int constants.
					d = (int)GetDriveType(drive);
					break;
				}
				catch (Exception) {
					continue;
				}
			}
			switch (d) {
			case DRIVE_NO_ROOT_DIR:
				Console.Out.Write("ルートディレクトリなし");
				break;
			case DRIVE_REMOVABLE:
				Console.Out.Write("リムーバブルディスク");
				break;
			case DRIVE_FIXED:
				Console.Out.Write("固定ディスク");
				break;
			case DRIVE_REMOTE:
				Console.Out.Write("リモードドライブ");
				break;
			case DRIVE_CDROM:
				Console.Out.Write("CD-ROM");
				break;
			case DRIVE_RAMDISK:
				Console.Out.Write("RAMディスク");
				break;
			case DRIVE_UNKNOWN:
			// Codes outside one to six share the label used for DRIVE_UNKNOWN.
			default:
				Console.Out.Write("不明");
				break;
			}
		}
	}
}
