using System.Windows;
using System.Windows.Controls;
using System.Windows.Media.Animation;

namespace AnimeVideo
{
    /// <summary>
    /// Interaction logic for Window1.xaml
    /// </summary>
    public partial class Window1 : Window
    {
        public Window1()
        {
            // Builds the XAML tree, so dogVideo, circle, brush and matrixTrnsfrm stay null until
            // this returns.
            InitializeComponent();
        }
    }
}
