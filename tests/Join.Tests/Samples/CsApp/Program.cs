namespace CsApp
{
    static class Program
    {
        // The sample's own marker: the scan finds "text".Mu() by name.
        static string Mu(this string text) => text;

        static void Main()
        {
            System.Windows.Forms.MessageBox.Show("你好");
            System.Windows.Forms.MessageBox.Show("保存".Mu());
            System.Windows.Forms.Application.Run(new Form1());
        }
    }
}
