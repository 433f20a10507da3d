using System;
using System.Windows.Forms;

namespace WindowsFormsApplication1
{
    /// <summary>
    /// The export dialog. It hands the edition, last period and step to Form1's hidden labels and
    /// lets Form1's button2 write the file.
    /// </summary>
    public partial class Form2 : Form
    {
        public Form2()
        {
            InitializeComponent();
        }

        private void button1_Click(object sender, EventArgs e)
        {
            Form1 main = (Form1)Owner;
            main.label1.Text = textBox1.Text;
            main.label2.Text = textBox2.Text;
            main.label9.Text = radioButton2.Checked ? "4" : "3";
            // Mono disables the owner of a modal dialog, and a disabled button ignores PerformClick.
            main.Enabled = true;
            main.button2.PerformClick();
            Close();
        }
    }
}
