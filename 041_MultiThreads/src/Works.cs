/*
 * Prints the symbol in ch nData times on one line, then ends that line.
 */
using System;

namespace MultiThreads {
    class Works {
        public int nData = 10;
        public char ch = '#';

        public void PrintSymbol() {
            for (int i = 0; i < nData; i++) {
                Console.Write(ch);
            }
            Console.WriteLine();
        }
    }
}
