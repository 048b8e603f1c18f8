/*
 * Small modal dialog that asks for a whole quantity from 1 to 100000. getQty shows it and returns
 * the box's value however the dialog was closed, so closing it unchanged yields the starting
 * value: 1 here, or whatever a caller such as dlgEditQty's put into amount_v first.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace clinic.forms.selling
{
    /// <summary>
    /// Asks for the quantity of a product line.
    /// </summary>
    public class dialogQty : Form
    {
        private Label label1;
        /// <summary>
        /// Public so a caller can preset the current quantity before getQty; assigning a value
        /// outside Minimum to Maximum throws.
        /// </summary>
        public NumericUpDown amount_v;
        private ButtonX buttonOK;

        public dialogQty()
        {
            this.label1 = new Label();
            this.amount_v = new NumericUpDown();
            this.buttonOK = new ButtonX();
            this.label1.Location = new Point(12, 18);
            this.label1.Size = new Size(60, 23);
            this.label1.Text = "จำนวน";
            this.amount_v.Location = new Point(78, 15);
            this.amount_v.Size = new Size(100, 23);
            // The range keeps every answer between 1 and 100000, and with no decimal places the
            // value is whole, so getQty's Int32 conversion loses nothing.
            this.amount_v.Minimum = 1;
            this.amount_v.Maximum = 100000;
            this.amount_v.TextAlign = HorizontalAlignment.Center;
            this.buttonOK.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonOK.Location = new Point(190, 12);
            this.buttonOK.Size = new Size(80, 30);
            this.buttonOK.Text = "ตกลง";
            this.buttonOK.DialogResult = DialogResult.OK;
            this.AcceptButton = this.buttonOK;
            this.ClientSize = new Size(284, 56);
            this.Controls.AddRange(new Control[] { this.label1, this.amount_v, this.buttonOK });
            this.Font = new Font("Tahoma", 9.75f);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "ระบุจำนวน";
        }

        /// <summary>
        /// Shows the dialog and returns the quantity in the box when it closes.
        /// </summary>
        public int getQty()
        {
            this.ShowDialog();
            return Convert.ToInt32(this.amount_v.Value);
        }
    }
}
