/*
 * Prints five names in their given order, sorts the array in place, then prints them again.
 */
using System;
namespace SortData {
  class Program {
    static void Main(string[] args){
      string[] dogNames = new string[]{"Pochi", "Kenta", "Wanko", "Akira", "Peppy"};
      Console.WriteLine("ソート前");
      foreach (string dogName in dogNames) {
        Console.WriteLine(dogName);
      }
      Console.WriteLine();

      // Sorts in place with the default culture-sensitive string comparison, so the second loop
      // prints Akira, Kenta, Peppy, Pochi, Wanko.
      Array.Sort(dogNames);

      Console.WriteLine("ソート後");
      foreach (string dogName in dogNames) {
        Console.WriteLine(dogName);
      }
    }
  }
}
