/*
 * Edits the name of one product type. The constructor stores the id, Load fetches the row through
 * Category and fills the text box or closes the form if nothing is found, and the save button
 * checks for a non-blank name, writes it back and closes.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using clinic.models;

namespace clinic.forms.category
{
    public partial class formEditCate : Form
    {
        private string _id = "";
        public formEditCate(string id)
        {
            InitializeComponent();
            this._id = id;
        }
        private bool validform()
        {
            if (_txttitle.Text.Trim() == "") { 
                MessageBox.Show("กรถณากรอกชื่อประเภทสินค้า" , "ผิดพลาด" , MessageBoxButtons.OK , MessageBoxIcon.Hand);
                _txttitle.Focus();
                return false;
            }
            return true;
        }

        private void formEditCate_Load(object sender, EventArgs e)
        {
            // Load runs after the constructor, so _id is already set here.
            DataRow rs = Category.get_id_type(_id);
            if (rs == null)
            {
                this.Close();
                return;
            }
            _txttitle.Text = rs["product_type_name"].ToString();
             
        }

        private void update()
        {
            Category.updateproducttype(this._id ,_txttitle.Text);
        }

        private void buttonX3_Click(object sender, EventArgs e)
        {
            // Update runs only when the trimmed name is non-empty, but the untrimmed text is what
            // gets saved.
            if (!validform())
                return;
            
            update();
            this.Close();
        }

        private void buttonX1_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
