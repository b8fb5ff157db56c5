/*
 * Splits a fixed string on space, comma and period, then prints the original and each piece on its
 * own line.
 */
using System;

namespace Splits
{
    class Program
    {
        static void Main(string[] args)
        {
            string message = "Pochi,Kenta.Wanko,Perra Bruto";
            Console.WriteLine("最初の文字列:" + message);

            Console.WriteLine("（スペース）,.で切り分けた結果");
            char[] delimiter = { ' ', ',', '.' };
            // Here this gives five pieces, Pochi through Bruto; adjacent delimiters would produce
            // empty strings.
            string[] killers = message.Split(delimiter);

            foreach (string killer in killers)
                Console.WriteLine(killer);
        }
    }
}
