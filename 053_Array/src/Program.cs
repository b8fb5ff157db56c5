using System;

namespace Array
{
    internal class Program
    {
        private static void Main(string[] args)
        {
            var rand = new Random();
           
            int[] ParentRandomValue = new int[5];
            // The bound 5 must match the array size.
            for (int i = 0; i < 5; i++)
            {
                // Random.Next() returns a non-negative int below int.MaxValue, so every element
                // lies in 0..2147483646 and the output differs on each run.
                ParentRandomValue[i] = rand.Next();
            }

            Console.WriteLine("配列のサイズ={0}", ParentRandomValue.Length);
            Console.WriteLine("配列の内容");
            foreach (var t in ParentRandomValue)
            {
                Console.WriteLine(t);
            }

            {
                var Person = new[] { "Pochi", "Kenta", "山田花子" };
                {
                    Console.WriteLine("配列のサイズ={0}", Person.Length);
                    Console.WriteLine("配列の内容");
                    foreach (var name in Person)
                    {
                        Console.WriteLine(name);
                    }
                }
            }
        }
    }
}
