/*
 * Displays one image in a resizable window. showPhoto sets the picture box's ImageLocation to the
 * given path and shows the form modally, so the call returns only after the window closes. Zoom
 * scales the image to fit while keeping its proportions.
 */
using System.Drawing;
using System.Windows.Forms;

namespace clinic.forms.dialog
{
    /// <summary>
    /// Shows a treatment photo at full size.
    /// </summary>
    public class dlgPhoto : Form
    {
        private PictureBox pictureBox1;

        public dlgPhoto()
        {
            this.pictureBox1 = new PictureBox();
            this.pictureBox1.Dock = DockStyle.Fill;
            this.pictureBox1.SizeMode = PictureBoxSizeMode.Zoom;
            this.Controls.Add(this.pictureBox1);
            this.ClientSize = new Size(800, 600);
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "รูปภาพ";
        }

        public void showPhoto(string imagePath)
        {
            this.pictureBox1.ImageLocation = imagePath;
            this.ShowDialog();
        }
    }
}
