/*
 * Shrinks the outline of the window's rectangle1 from a thickness of 100 down to 5 over five
 * seconds each time the mouse is pressed on it.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media.Animation;
using System.Windows.Shapes;

namespace OpenAnime
{
    /// <summary>
    /// Interaction logic for Window1.xaml
    /// </summary>
    public partial class Window1 : System.Windows.Window
    {
        public Window1()
        {
            InitializeComponent();
        }

        private void rectangle1_MouseDown(object sender, MouseButtonEventArgs e)
        {
            DoubleAnimation animation = new DoubleAnimation();
            animation.From = 100;
            animation.To = 5;
            animation.Duration = new Duration(TimeSpan.FromSeconds(5));
            // Because From is set, a repeated press replaces the running animation and restarts it
            // at 100.
            rectangle1.BeginAnimation(Shape.StrokeThicknessProperty, animation);
        }
    }
}
