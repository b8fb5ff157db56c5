using System.Windows;

namespace VolCntrl
{
    public partial class App : Application
    {
    }
}
