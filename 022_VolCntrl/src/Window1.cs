using System.Windows;
using System.Windows.Controls;

namespace VolCntrl
{
    /// <summary>
    /// Interaction logic for Window1.xaml
    /// </summary>
    public partial class Window1 : Window
    {
        /// <summary>
        /// Window opened at startup through StartupUri in App.xaml.
        /// </summary>
        public Window1()
        {
            // Creates the media and slider1 fields; touch them only after this.
            InitializeComponent();
        }
    }
}
