using System.Windows;

namespace WpfApp
{
    // Culture："Lang.cs"
    public partial class App : Application
    {
    }
}
