/*
 * Copies a string and a Dog through Clone, then renames the copied Dog to show the original keeps
 * its own fields.
 */
using System;

namespace Clones {
    class Dog {
        public string name;
        public int age;

        public Dog() {}

        public Dog(string dog_name, int dog_age) {
            name = dog_name;
            age = dog_age;
        }

        /// <summary>
        /// Builds a fresh Dog and copies both fields; the return type is object, so callers cast
        /// back to Dog.
        /// </summary>
        public object Clone() {
            Dog clone = new Dog();
            clone.name = name;
            clone.age = age;
            return clone;
        }
    }

    class Program {
        static void Main(string[] args) {
            string s1 = "Wan wan";
            string s2 = (string) s1.Clone();
            Console.WriteLine("s1={0} s2={1}", s1, s2);

            Dog d1 = new Dog("Pochi", 3);
            Dog d2 = (Dog) d1.Clone();
            Console.WriteLine("d1.name={0} d1.age={1}", d1.name, d1.age);
            Console.WriteLine("d2.name={0} d2.age={1}", d2.name, d2.age);
            // Changes only the clone's field, so d1 still prints Pochi.
            d2.name = "Kenta";
            Console.WriteLine("d1.name={0} d1.age={1}", d1.name, d1.age);
            Console.WriteLine("d2.name={0} d2.age={1}", d2.name, d2.age);
        }
    }
}
