using System;

namespace pwd
{
	/// <summary>
	/// 現在のフォルダーを表示するプログラムです。
	/// </summary>
	class Program
	{
		/// <summary>
		/// プログラムのメインエントリー
		/// </summary>
		private static void Main(string[] args)
		{
			// Returns the process's working directory, not the folder holding the executable.
			var dir=System.IO.Directory.GetCurrentDirectory();
			Console.WriteLine("カレントディレクトリ={0},",dir);
		}
	}
}
