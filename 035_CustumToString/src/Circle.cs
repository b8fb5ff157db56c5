/*
 * Stores a radius, derives the circle's area from it, and renders the radius as text.
 */
using System;

namespace CustumToString
{
    class Circle
    {
        double radius;

        public Circle(double r)
        {
            this.radius = r;
        }

        public double getArea()
        {
            // A radius of 3.0 gives about 28.27.
            return radius * radius * Math.PI;
        }

        public override string ToString()
        {
            return "Circleオブジェクト：半径＝" + this.radius.ToString();
        }
    }
}
