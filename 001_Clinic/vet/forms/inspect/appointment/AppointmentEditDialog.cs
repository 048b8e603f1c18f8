/*
 * Reuses the create dialog's layout to change an existing appointment. getUpdateDialog loads the
 * row by id, puts its date-time and description into the inherited controls, then shows the form.
 * The inherited Save button calls the overridden save(), which updates that row instead of
 * inserting one.
 */
using System;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.forms.inspect.appointment
{
    /// <summary>
    /// Changes the date, time and description of an appointment.
    /// </summary>
    public class AppointmentEditDialog : AppointmentCreateDialog
    {
        private string appointment_id = "";

        /// <summary>
        /// Implicitly runs the protected base constructor, which builds the controls; the symptom
        /// code stays empty, and this save() never reads it.
        /// </summary>
        public AppointmentEditDialog(string appointment_id)
        {
            this.appointment_id = appointment_id;
            this.Text = "แก้ไขการนัดหมาย";
        }

        /// <summary>
        /// Shows the appointment for editing; true when it was saved, false also when there is no
        /// such appointment.
        /// </summary>
        public bool getUpdateDialog()
        {
            DataRow row = models.Appointment.get_appointment_by_id(this.appointment_id);
            if (row == null)
            {
                return false;
            }
            // Convert.ToDateTime throws on a null or unreadable stored value, and the picker
            // throws on a date outside its MinDate–MaxDate range.
            this._appointment_datetime.Value = Convert.ToDateTime(row["appointment_datetime"]);
            this._appointment_desc.Text = row["appointment_desc"].ToString();
            return this.ShowDialog() == System.Windows.Forms.DialogResult.OK;
        }

        protected override bool save()
        {
            string query = "update appointment set appointment_datetime=@appointment_datetime, appointment_desc=@appointment_desc " +
                "where appointment_id=@appointment_id";
            return DBHelper.exec(query,
                new MySqlParameter("@appointment_datetime", this._appointment_datetime.Value.ToString("yyyy-MM-dd HH:mm:00")),
                new MySqlParameter("@appointment_desc", this._appointment_desc.Text),
                new MySqlParameter("@appointment_id", this.appointment_id));
        }
    }
}
