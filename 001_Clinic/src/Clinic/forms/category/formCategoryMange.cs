/*
 * Edits the name of one pet category. The form loads the row for the id given at construction and
 * closes at once if no row exists; on save it requires a non-blank name before writing it through
 * models.Category.update.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace clinic.forms.category
{
    public partial class formCategoryMange : Form
    {
        private string _id = "";

        public formCategoryMange(string id)
        {
            InitializeComponent();
            _id = id;
        }

        private bool validform()
        {
            if (_txttitle.Text.Trim() == "")
            {
                MessageBox.Show("กรถณากรอกชื่อประเภท", "ผิดพลาด", MessageBoxButtons.OK, MessageBoxIcon.Error);
                _txttitle.Focus();
                return false;
            }
            return true;
        }

        private void buttonX1_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void update()
        {
            models.Category.update(_id, _txttitle.Text);
        }

        private void buttonX3_Click(object sender, EventArgs e)
        {
            // Only the check trims the text; update saves the untrimmed text.
            if (!validform()) return;
            update();
            Close();
        }

        private void formCategoryMange_Load(object sender, EventArgs e)
        {
            DataRow row = models.Category.get_id(_id);
            if (row == null)
            {
                // Closing here keeps the form from showing an empty name for an id that has no
                // row.
                Close();
                return;
            }
            _txttitle.Text = row["category_name"].ToString();
        }
    }
}
