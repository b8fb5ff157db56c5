/*
 * Holds a radius and computes the area as radius squared times pi, so 2.0 gives about 12.566.
 */
using System;

namespace Objects
{
    class Circle
    {
        private double radius;

        public Circle(double r)
        {
            radius = r;
        }
        public double getArea()
        {
            return radius * radius * Math.PI;
        }
    }
}
