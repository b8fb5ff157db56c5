using System;

namespace IsFileExists
{
    class Program
    {
        static void Main( string[] args )
        {
            Console.Write( "ファイル名を入力してください>" );
            var path = Console.In.ReadLine();
            // Null means input has ended, so there is no name to check.
            if ( path == null )
            {
                return;
            }
 
            // Only the existence check trims surrounding spaces; the messages echo the name
            // exactly as typed.
            if ( System.IO.File.Exists( path.Trim() ) )
            {
                Console.WriteLine( "{0}は存在します。", path );
            }
            else
            {
                Console.WriteLine( "{0}は存在しません。", path );
            }
        }
   }
}
