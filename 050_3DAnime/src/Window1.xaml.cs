using System.Windows;
using System.Windows.Controls;

namespace _3DAnime
{
    /// <summary>
    /// Interaction logic for Window1.xaml
    /// </summary>
    public partial class Window1 : Window
    {
        public Window1()
        {
            // Loads Window1.xaml, whose Loaded trigger starts the endless camera spin.
            InitializeComponent();
        }
    }
}
