/*
 * Demonstrates equality checks on two equal ints, on a string concatenated at run time against a
 * literal, and on two TelDirectory records that compare by name alone, so a pair sharing a name
 * but not a number prints as the same.
 */
using System;

namespace Equals
{
    class TelDirectory
    {
        private string name;
        private string tel;

        public TelDirectory(string n, string t){
            name = n;
            tel = t;
        }

        /// <summary>
        /// Only name is compared; tel is ignored.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (null == obj)
            {
                return false;
            }
            // as yields null for objects that are not TelDirectory, so they count as unequal
            // instead of throwing.
            TelDirectory p = obj as TelDirectory;
            if (null == p)
            {
                return false;
            }
            return this.name == p.name;
        }

        /// <summary>
        /// Chosen at compile time for TelDirectory arguments, as in Main, and keeps the same
        /// name-only rule.
        /// </summary>
        public bool Equals(TelDirectory p)
        {
            if (null == p)
            {
                return false;
            }
            return this.name == p.name;
        }

        //Equalsをoverrideしたら、GetHashCodeもoverrideする
        public override int GetHashCode()
        {
            // Hashes name alone to stay consistent with Equals; a null name gives 0.
            return name == null ? 0 : name.GetHashCode() ; 
        }

        public override String ToString( ){
            return "名前=" + name + "電話番号" + tel ; 
        }
    }


    class  Program
    {
        static void Main(string[] args)
        {
            int a = 123;
            int b = 123;

            if ((a == b) && a.Equals(b))
            {
                Console.WriteLine("{0}と{1}は同じ", a, b);
            }
            else
            {
                Console.WriteLine("({0}と{1}は異なる", a, b);
            }

            string hellos = "Hello Dogs!";
            string hello = "Hello" ; 
            string hellos02 = hello + " Dogs!" ; 

            if (hellos.Equals(hello + " Dogs!"))
            {
                Console.WriteLine("{0}と{1}は同じ", hellos, hello + " Dogs!");
            }
            else
            {
                Console.WriteLine("{0}と{1}は異なる", hellos, hello + " Dogs!");
            }

            // string overloads == to compare content, so the run-time concatenation matches the
            // literal.
            if(hellos == hellos02)
            {
                Console.WriteLine("{0}と{1}は同じ", hellos  , hellos02);
            }
            else
            {
                Console.WriteLine("{0}と{1}は異なる", hellos, hellos02);
            }



            TelDirectory taro = new TelDirectory("ポチ", "531-0110");
            TelDirectory jiro = new TelDirectory("ポチ", "531-0119");

            Console.Write("{0}と{1}は", taro.ToString() , jiro.ToString());
            // Prints 同じ because both names match, even though the numbers differ.
            if (taro.Equals(jiro))  //このequalsはTelDirectry.Equals. 
            {
                Console.WriteLine("同じ");
            }
            else
            {
                Console.WriteLine("異なる");
            }

        }
        }
}
