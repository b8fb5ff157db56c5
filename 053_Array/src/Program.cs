/*
 * Fills a five-element int array with random values and prints its length and contents, then does
 * the same for a string array built from an initializer.
 */
using System;

namespace Array
{
    internal class Program
    {
        private static void Main(string[] args)
        {
            var rand = new Random();
           
            int[] randomValues = new int[5];
            for (int i = 0; i < randomValues.Length; i++)
            {
                // Next() with no arguments returns a non-negative int below int.MaxValue.
                randomValues[i] = rand.Next();
            }

            Console.WriteLine("配列のサイズ={0}", randomValues.Length);
            Console.WriteLine("配列の内容");
            foreach (var t in randomValues)
            {
                Console.WriteLine(t);
            }

            // The element type, string[], is inferred from the literals.
            var names = new[] { "Pochi", "Kenta", "山田花子" };
            Console.WriteLine("配列のサイズ={0}", names.Length);
            Console.WriteLine("配列の内容");
            foreach (var name in names)
            {
                Console.WriteLine(name);
            }
        }
    }
}
