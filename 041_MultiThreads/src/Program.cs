/*
 * Main builds two Works objects, sets a different field on each, and runs each object's
 * PrintSymbol on its own thread.
 */
using System.Threading;

//example to demonstrate general threading concepts

namespace MultiThreads {
    class Program {
        static void Main(string[] args) {
            

            Works oWorks1 = new Works();
            Works oWorks2 = new Works();

            oWorks1.nData = 25;
            oWorks2.ch = '*';

            ThreadStart start1 = new ThreadStart(oWorks1.PrintSymbol);
            ThreadStart start2 = new ThreadStart(oWorks2.PrintSymbol);
            Thread t1 = new Thread(start1);
            Thread t2 = new Thread(start2);

            // Start returns at once, so the two threads run concurrently and their output may
            // interleave. Main does not Join, but these default foreground threads keep the
            // process alive until they finish.
            t1.Start();
            t2.Start();

        }
    }
}
