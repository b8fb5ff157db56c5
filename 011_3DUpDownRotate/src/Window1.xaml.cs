/*
 * Code-behind for the main window, which only loads its markup.
 */
namespace _3DUpDownRotate
{
    public partial class Window1 : System.Windows.Window
    {
        public Window1()
        {
            // Must run before any code touches elements named in the XAML.
            InitializeComponent();
        }
    }
}
