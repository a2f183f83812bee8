namespace CsApp
{
    partial class Form1
    {
        private void InitializeComponent()
        {
            this.button1 = new System.Windows.Forms.Button();
            this.SuspendLayout();
            this.button1.Text = "确定";
            this.Controls.Add(this.button1);
            this.Text = "窗口";
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Button button1;
    }
}
