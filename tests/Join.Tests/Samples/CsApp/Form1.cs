namespace CsApp
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        public Form1() { InitializeComponent(); }
    }
}
