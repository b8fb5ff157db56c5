namespace _3DUpDownRotate
{
    public partial class App : System.Windows.Application
    {
    }
}
