/*
 * Lets the user pick one product from a searchable grid. Each change to the keyword box reruns a
 * LIKE query on product names and rebinds the grid to the returned table. ShowSelectProductDialog
 * loads the list, shows the form modally and, on OK, returns the DataRow behind the grid's current
 * row. A choice is made with the Select button, Enter, or a double-click on a data row.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using MySql.Data.MySqlClient;

namespace clinic.forms.product.dialog
{
    /// <summary>
    /// Picks one product (with its type and price) from the product list, searched by name.
    /// </summary>
    public class ProductDialog : Form
    {
        private TextBox _keyword;
        private DataGridViewX gridProduct;
        private ButtonX buttonSelect;
        private ButtonX buttonCancel;

        public ProductDialog()
        {
            this._keyword = new TextBox();
            this.gridProduct = new DataGridViewX();
            this.buttonSelect = new ButtonX();
            this.buttonCancel = new ButtonX();
            this._keyword.Location = new Point(12, 12);
            this._keyword.Size = new Size(300, 23);
            // Every keystroke sends a new query, so the grid follows the current text.
            this._keyword.TextChanged += new EventHandler(this._keyword_TextChanged);
            this.gridProduct.Location = new Point(12, 44);
            this.gridProduct.Size = new Size(560, 300);
            this.gridProduct.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            // No blank new row and whole-row single selection, so CurrentRow is a real product row
            // when the dialog returns.
            this.gridProduct.AllowUserToAddRows = false;
            this.gridProduct.ReadOnly = true;
            this.gridProduct.RowHeadersVisible = false;
            this.gridProduct.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            this.gridProduct.MultiSelect = false;
            this.gridProduct.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            this.gridProduct.CellDoubleClick += new DataGridViewCellEventHandler(this.gridProduct_CellDoubleClick);
            this.buttonSelect.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonSelect.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonSelect.Location = new Point(386, 352);
            this.buttonSelect.Size = new Size(90, 30);
            this.buttonSelect.Text = "เลือก";
            // The button closes the dialog with OK by itself; Enter does the same through
            // AcceptButton, even while the keyword box has focus.
            this.buttonSelect.DialogResult = DialogResult.OK;
            this.buttonCancel.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonCancel.Location = new Point(482, 352);
            this.buttonCancel.Size = new Size(90, 30);
            this.buttonCancel.Text = "ยกเลิก";
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.AcceptButton = this.buttonSelect;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new Size(584, 394);
            this.Controls.AddRange(new Control[] { this._keyword, this.gridProduct, this.buttonSelect, this.buttonCancel });
            this.Font = new Font("Tahoma", 9.75f);
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "เลือกเวชภัณฑ์";
        }

        private void load_product()
        {
            // An empty keyword gives LIKE '%%', which matches every non-null name. The left join
            // keeps products with no matching type, leaving product_type_name null.
            string query = "select product.product_id, product.name, product_type.product_type_name, product.price from product " +
                "left join product_type on product_type.product_type_id = product.type_product " +
                "where product.name like concat('%', @keyword, '%') order by product.product_id asc";
            // The keyword goes into CONCAT as a parameter, so a % or _ the user types still acts
            // as a wildcard.
            DBHelper.query(query, new MySqlParameter("@keyword", this._keyword.Text));
            this.gridProduct.DataSource = DBHelper.getResult();
        }

        private void _keyword_TextChanged(object sender, EventArgs e)
        {
            this.load_product();
        }

        private void gridProduct_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // Row index -1 is the column header, and a double-click there is ignored.
            if (e.RowIndex >= 0)
            {
                this.DialogResult = DialogResult.OK;
            }
        }

        /// <summary>
        /// Shows the list; returns the chosen row (product_id, name, product_type_name, price), or
        /// null when nothing is chosen.
        /// </summary>
        public DataRow ShowSelectProductDialog()
        {
            this.load_product();
            // Cancel, Esc or the close box give a non-OK result, and OK on an empty grid leaves
            // CurrentRow null; both cases return null.
            if (this.ShowDialog() != DialogResult.OK || this.gridProduct.CurrentRow == null)
            {
                return null;
            }
            // The grid is bound to a DataTable, so each bound item is a DataRowView whose Row
            // carries the four selected columns.
            return ((DataRowView)this.gridProduct.CurrentRow.DataBoundItem).Row;
        }
    }
}
