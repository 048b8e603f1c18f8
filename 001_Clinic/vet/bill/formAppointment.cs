/*
 * Shows an appointment slip as a local report in a viewer that fills the window. The constructor
 * stores the appointment id and points the viewer at the report definition built into the
 * assembly. Rows are fetched only when the form loads, through
 * models.Appointment.get_appointment_report, then bound to the report and drawn.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;

namespace clinic.bill
{
    /// <summary>
    /// The appointment slip to print: owner, pet, telephone, date and description.
    /// </summary>
    public class formAppointment : Form
    {
        private ReportViewer reportViewer1;
        private string appointment_id = "";

        public formAppointment(string appointment_id)
        {
            this.appointment_id = appointment_id;
            this.reportViewer1 = new ReportViewer();
            this.reportViewer1.Dock = DockStyle.Fill;
            // This is the embedded resource path, namespace plus file name; if no resource in the
            // assembly has this name, the viewer cannot find the report.
            this.reportViewer1.LocalReport.ReportEmbeddedResource = "clinic.bill.appointment_report.rdlc";
            this.Controls.Add(this.reportViewer1);
            this.ClientSize = new Size(800, 400);
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "ใบนัด";
            this.Load += new EventHandler(this.formAppointment_Load);
        }

        private void formAppointment_Load(object sender, EventArgs e)
        {
            // Clearing first leaves exactly one source; the name DataSet1 must match the dataset
            // the report definition declares, or the report cannot bind its data.
            this.reportViewer1.LocalReport.DataSources.Clear();
            this.reportViewer1.LocalReport.DataSources.Add(new ReportDataSource("DataSet1", models.Appointment.get_appointment_report(this.appointment_id)));
            this.reportViewer1.RefreshReport();
        }
    }
}
