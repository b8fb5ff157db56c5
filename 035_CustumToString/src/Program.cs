/*
 * Prints three values through ToString: an int, a System.Drawing.Point, and a Circle whose
 * overridden ToString shows its radius instead of the default type name.
 */
using System;

namespace CustumToString
{
    class Program
    {
        static void Main(string[] args)
        {
            //int構造体型の値をコンソールに表示する
            int a = 123;
            Console.WriteLine("int.ToString()={0}", a.ToString());

            //.NETで定義されているクラスも同様にToString()メソッドを使用できる
            System.Drawing.Point p = new System.Drawing.Point(10, 20);

            // Point's ToString writes both coordinates, here as {X=10,Y=20}.
            Console.WriteLine("Poin.ToString()={0}", p.ToString());

            //Circle型のオブジェクトを作成
            Circle circle = new Circle(3.0);

            //今回オーバーライドした後のToString()メソッドを呼出し
            Console.WriteLine("Circle.ToString()={0}", circle.ToString());

        }
    }
}
