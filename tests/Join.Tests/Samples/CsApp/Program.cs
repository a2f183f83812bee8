namespace CsApp
{
    static class Program
    {
        static void Main()
        {
            System.Windows.Forms.MessageBox.Show("你好");
            System.Windows.Forms.Application.Run(new Form1());
        }
    }
}
