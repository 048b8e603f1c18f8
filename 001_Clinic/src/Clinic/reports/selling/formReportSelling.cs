/*
 * Shows a product sales report. On load the type combo box is bound to product types. The search
 * button collects the name text, the selected type and, when the date box is ticked, a start and
 * end date. It runs selling_report and gives the resulting table to the embedded report as its
 * data source.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using Microsoft.Reporting.WinForms;
using MySql.Data.MySqlClient;

namespace clinic.reports.selling
{
    public partial class formReportSelling : Form
    {
        public formReportSelling()
        {
            InitializeComponent();
        }

        public DataTable selling_report(string product = "", string start = "", string end ="" , string t = "")
        {
            string w = "";
            List<MySqlParameter> parameters = new List<MySqlParameter>();

            // The range applies only when both dates are given, and both ends are inclusive;
            // buttonX2_Click supplies the strings in yyyy-MM-dd form.
            if (start != "" && end != "") {
                w += "  and  (sale.sale_date >= @start  and  sale.sale_date <= @end)  ";
                parameters.Add(new MySqlParameter("@start", start));
                parameters.Add(new MySqlParameter("@end", end));
            }
            // The product and type filters are always added. An empty product matches any row
            // whose sale id and product name are both non-NULL, while the type must equal t.
            w += "  and  concat(sale.sale_id ,' ', product.name ) like concat('%', @product, '%') and product_type.product_type_id = @t  ";
            parameters.Add(new MySqlParameter("@product", product));
            parameters.Add(new MySqlParameter("@t", t));

            // Requiring a non-NULL sale_detail_id drops sales with no detail rows, which the left
            // join would otherwise keep with empty product columns.
            string query = ""
            + "select  *   "
            + "from sale  "
            + "left join sale_detail   "

            + " on sale.sale_id = sale_detail.sale_id    "
            + " left join product    on product.product_id = sale_detail.product_id  "
            + " left join product_type   "
            + "  on product.type_product = product_type.product_type_id    "
            + "   left join customer    "
            + "   on customer.customer_id = sale.customer_id  "
            + "  where 1=1  " + w + "  and   sale_detail.sale_detail_id  IS NOT NULL  order by  sale.sale_id asc  , sale_detail.sale_detail_id asc ";

            DataTable dt = new DataTable();
            DBHelper.query(query, parameters.ToArray());
            dt = DBHelper.getResult();
            return dt;
        }

        private void buttonX2_Click(object sender, EventArgs e)
        {
            string start = "";
            string end = "";
            if (chDate.Checked)
            {
                start = _datestart.Value.ToString("yyyy-MM-dd");
                end = _dateend.Value.ToString("yyyy-MM-dd");
            }

            // SelectedValue holds product_type_id because of the ValueMember set on load.
            DataTable dt = selling_report(_pname.Text, start, end,_typeproduct.SelectedValue.ToString());

            reportViewer1.RefreshReport();
            dt.TableName = "selling";
            // Clearing first replaces the previous search's table instead of adding a second
            // source. The name DataSet1 has to match the dataset name inside the embedded report
            // definition.
            reportViewer1.LocalReport.DataSources.Clear();
            ReportDataSource datasource = new ReportDataSource("DataSet1", dt);
            reportViewer1.LocalReport.DataSources.Add(datasource);
            reportViewer1.RefreshReport();

        }

        private void chDate_CheckedChanged(object sender, EventArgs e)
        {
            if (chDate.Checked)
            {
                _dateend.Enabled = true;
                _datestart.Enabled = true;
            }
            else
            {
                _dateend.Enabled = false;
                _datestart.Enabled = false;
            }
        }

        private void formReportSelling_Load(object sender, EventArgs e)
        {
            DataTable dt = models.Product.product_type();
            _typeproduct.DataSource = dt;
            _typeproduct.DisplayMember = "product_type_name";
            _typeproduct.ValueMember = "product_type_id";
        }
    }
}
