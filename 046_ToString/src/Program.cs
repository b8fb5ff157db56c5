/*
 * Prints a radius-5.0 Circle's area and string form, through both a Circle variable and an object
 * variable.
 */
using System;
using CustumToString;

namespace ToString
{
    class Program
    {
        static void Main(string[] args)
        {
            Circle c = new Circle(5.0);
            Console.WriteLine("面積=" + c.getArea());  // アクセサから面積が取得されます。  
            Console.WriteLine("文字列表現=" + c.ToString()); // toStringが呼ばれます  
            
            // 直接Objectを操作  
            object c2 = new Circle(5.0);
            // ToString is virtual, so the runtime type's version runs here even though the
            // variable is typed object.
            Console.WriteLine("文字列表現=" + c2.ToString()); // toStringが呼ばれます  
        }
    }
}
