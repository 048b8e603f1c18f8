/*
 * Dialog that records an appointment for one visit, keyed by its symptom code. The caller builds
 * it with the code and calls CreateDialog. Save runs save(), and only a successful write sets
 * DialogResult to OK, which closes the modal form and makes CreateDialog return true. Cancel or
 * the close box give false. The picker and description box are protected and save() is virtual, so
 * a subclass can reuse the layout and change what is written.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using MySql.Data.MySqlClient;

namespace clinic.forms.inspect.appointment
{
    /// <summary>
    /// Makes a new appointment for a visit: date and time, and what it is for.
    /// </summary>
    public class AppointmentCreateDialog : Form
    {
        private Label label1;
        private Label label2;
        protected DateTimePicker _appointment_datetime;
        protected TextBox _appointment_desc;
        private ButtonX buttonSave;
        private ButtonX buttonCancel;
        private string symptom_code = "";

        /// <summary>
        /// Builds every control; it is protected so a subclass that needs no symptom code can still
        /// get the layout through its own constructor.
        /// </summary>
        protected AppointmentCreateDialog()
        {
            this.label1 = new Label();
            this.label2 = new Label();
            this._appointment_datetime = new DateTimePicker();
            this._appointment_desc = new TextBox();
            this.buttonSave = new ButtonX();
            this.buttonCancel = new ButtonX();
            this.label1.Location = new Point(12, 15);
            this.label1.Size = new Size(100, 23);
            this.label1.Text = "วันที่นัดตรวจ";
            this._appointment_datetime.Location = new Point(118, 12);
            this._appointment_datetime.Size = new Size(200, 23);
            this._appointment_datetime.Format = DateTimePickerFormat.Custom;
            // The picker shows minutes as its finest unit; save() writes the seconds as 00
            // regardless of the picker's value.
            this._appointment_datetime.CustomFormat = "yyyy-MM-dd HH:mm";
            this.label2.Location = new Point(12, 47);
            this.label2.Size = new Size(100, 23);
            this.label2.Text = "รายละเอียด";
            this._appointment_desc.Location = new Point(118, 44);
            this._appointment_desc.Size = new Size(300, 100);
            this._appointment_desc.Multiline = true;
            this.buttonSave.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonSave.Location = new Point(232, 154);
            this.buttonSave.Size = new Size(90, 30);
            this.buttonSave.Text = "บันทึก";
            this.buttonSave.Click += new EventHandler(this.buttonSave_Click);
            this.buttonCancel.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonCancel.Location = new Point(328, 154);
            this.buttonCancel.Size = new Size(90, 30);
            this.buttonCancel.Text = "ยกเลิก";
            // The button closes the modal dialog with Cancel without any handler, and Esc does the
            // same through CancelButton.
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new Size(432, 196);
            this.Controls.AddRange(new Control[] { this.label1, this._appointment_datetime, this.label2, this._appointment_desc, this.buttonSave, this.buttonCancel });
            this.Font = new Font("Tahoma", 9.75f);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "นัดหมาย";
        }

        public AppointmentCreateDialog(string symptom_code) : this()
        {
            this.symptom_code = symptom_code;
        }

        /// <summary>
        /// Shows the dialog; true when an appointment was saved.
        /// </summary>
        public bool CreateDialog()
        {
            // ShowDialog blocks until the form closes; only buttonSave_Click sets OK, so every
            // other way of closing returns false.
            return this.ShowDialog() == DialogResult.OK;
        }

        /// <summary>
        /// Writes the appointment; it is dated today.
        /// </summary>
        protected virtual bool save()
        {
            // datecreate comes from the database server's curdate(), not the client clock; the
            // chosen time is sent as text, so a picker value of 09:05:41 is stored as 09:05:00.
            string query = "insert into appointment(symptom_code, datecreate, appointment_datetime, appointment_desc) " +
                "values(@symptom_code, curdate(), @appointment_datetime, @appointment_desc)";
            return DBHelper.exec(query,
                new MySqlParameter("@symptom_code", this.symptom_code),
                new MySqlParameter("@appointment_datetime", this._appointment_datetime.Value.ToString("yyyy-MM-dd HH:mm:00")),
                new MySqlParameter("@appointment_desc", this._appointment_desc.Text));
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            // When the write fails, DialogResult stays unset and the dialog remains open with the
            // entered values for another try.
            if (this.save())
            {
                this.DialogResult = DialogResult.OK;
            }
        }
    }
}
