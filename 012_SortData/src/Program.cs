using System;
namespace SortData {
  class Program {
    static void Main(string[] args){
      string[] hello = new string[]{"Pochi", "Kenta", "Wanko", "Akira", "Peppy"};
      Console.WriteLine("ソート前");
      foreach (string dogName in hello) {
        Console.WriteLine(dogName);
      }
      // Blank line separates the two lists.
      Console.WriteLine();

      // Array.Sort reorders the array in place, so the second loop prints the same array in sorted
      // order.
      Array.Sort(hello);

      Console.WriteLine("ソート後");
      foreach (string dogName in hello) {
        Console.WriteLine(dogName);
      }
    }
  }
}
