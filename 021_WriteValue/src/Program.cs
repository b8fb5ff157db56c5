/*
 * Writes an int and then a double to a newly created binary file, then prints both values.
 */
using System;
using System.IO;

namespace WriteValue {
    class Program {
        static void Main(string[] args) {

            string fname = @"\work/sample.dat";

            // FileMode.Create replaces any existing file at this path.
            var writefile = new FileStream(fname, FileMode.Create);

            var bw = new BinaryWriter(writefile);

            int num1 = 98765;
            bw.Write(num1);

            double num2 = 123.456;
            bw.Write(num2);

            // Closing the stream flushes the 12 written bytes: 4 for the int and 8 for the double.
            writefile.Close();

            Console.WriteLine("{0}と{1}を書き込みました",num1, num2);
        }
    }
}
