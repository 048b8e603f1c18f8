/*
 * Shows the bill of one sale as a local report in a viewer that fills the window. The constructor
 * keeps the sale id and names the embedded report definition. Rows come from
 * models.Bill.get_bill_report only when the form loads, and are then bound and rendered.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;

namespace clinic.bill
{
    /// <summary>
    /// The bill of a sale to print: its product lines, the overnight stay and the treatment fee.
    /// </summary>
    public class formBillServiceCharge : Form
    {
        private ReportViewer reportViewer1;
        private string sale_id = "";

        public formBillServiceCharge(string sale_id)
        {
            this.sale_id = sale_id;
            this.reportViewer1 = new ReportViewer();
            this.reportViewer1.Dock = DockStyle.Fill;
            // The resource name must match the embedded report file exactly, namespace included,
            // or the viewer has no report to show.
            this.reportViewer1.LocalReport.ReportEmbeddedResource = "clinic.bill.bill_report.rdlc";
            this.Controls.Add(this.reportViewer1);
            this.ClientSize = new Size(800, 500);
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "ใบเสร็จค่ารักษา";
            this.Load += new EventHandler(this.formBillServiceCharge_Load);
        }

        private void formBillServiceCharge_Load(object sender, EventArgs e)
        {
            // Clearing first leaves a single source, and DataSet1 must be the dataset name inside
            // the report definition for the rows to bind.
            this.reportViewer1.LocalReport.DataSources.Clear();
            this.reportViewer1.LocalReport.DataSources.Add(new ReportDataSource("DataSet1", models.Bill.get_bill_report(this.sale_id)));
            this.reportViewer1.RefreshReport();
        }
    }
}
