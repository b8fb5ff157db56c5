/*
 * Times the same quadratic sort on 50000 random Double values and then on 50000 random Single
 * values, printing each type's byte size first and each sort's elapsed time. The two test methods
 * are identical apart from element type and labels, so any difference in the reported times comes
 * from the element type and from run-to-run noise.
 */
using System;

namespace DblVSSngl
{
    class Program
    {
        /// <summary>
        /// Element count for both tests; work grows with its square, so 50000 gives 2.5 billion
        /// inner comparisons per test.
        /// </summary>
        private const int NDATA = 50000;

        static void Main(string[] args)
        {
            // Double and Single are built-in types, so sizeof needs no unsafe context and prints 8
            // and 4.
            Console.WriteLine("sizeof(Double)={0}", sizeof(Double));
            Console.WriteLine("sizeof(Single)={0}", sizeof(Single));
            TestDouble();
            TestSingle();
        }

        private static void TestDouble()
        {
            Random rand;
            Double[] arr;
            int i;
            DateTime dt;
            int j;
            int k;
            Double t;
            DateTime dt2;
            TimeSpan ts;

            rand = new Random();
            arr = new double[NDATA];
            for (i = 0; i < NDATA; i++)
            {
                arr[i] = rand.NextDouble();
            }
            Console.WriteLine("Doubleの並べ替えスタート");
            // Timing starts after the fill loop, so random generation is not counted; DateTime.Now
            // measures wall-clock time.
            dt = DateTime.Now;
            for (j = arr.Length, i = 0; i < j; i++)
            {
                for (k = 0; k < j; k++)
                {
                    // Swapping whenever arr[i] < arr[k], across every k for each i in turn, leaves
                    // the array in ascending order.
                    if (arr[i] < arr[k])
                    {
                        t = arr[i];
                        arr[i] = arr[k];
                        arr[k] = t;
                    }
                }
            }

            dt2 = DateTime.Now;

            ts = dt2.Subtract(dt);

            Console.WriteLine("Doubleの並べ替え終了");


            Console.WriteLine("Doubleでかかった時間{0}", ts.ToString());

        }

        private static void TestSingle()
        {
            Random rand;
            Single[] arr;
            int i;
            DateTime dt;
            int j;
            int k;
            Single t;
            DateTime dt2;
            TimeSpan ts;

            // A separate Random gives the Single test different data from the Double test.
            rand = new Random();
            arr = new float[NDATA];
            for (i = 0; i < NDATA; i++)
            {
                arr[i] = (float)rand.NextDouble();
            }
            Console.WriteLine("Singleの並べ替えスタート");
            dt = DateTime.Now;
            for (j = arr.Length, i = 0; i < j; i++)
            {
                for (k = 0; k < j; k++)
                {
                    if (arr[i] < arr[k])
                    {
                        t = arr[i];
                        arr[i] = arr[k];
                        arr[k] = t;
                    }
                }
            }

            dt2 = DateTime.Now;

            ts = dt2.Subtract(dt);

            Console.WriteLine("Singleの並べ替え終了");


            Console.WriteLine("Singleでかかった時間{0}", ts.ToString());

        }


    }
}
