/*
 * Shows and edits one examination record across six tabs, keyed by the symptom code given to the
 * constructor. The tabs hold pet, customer, symptom, treatment notes with photo, appointments, and
 * a sale of products with an overnight stay and a service charge. The Load handler makes sure a
 * healthcare row exists, then loads appointments, record fields, overnight state and saved sale
 * lines, in that order, because the overnight and sale steps read the status radio buttons that
 * get_data sets. Every grid edit and checkbox change leads to cale_sale_total_service, which
 * recomputes the shown total and TOTALPRICE. The save button writes the sale, then the notes, then
 * the overnight row.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Printing;

using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;

using MySql.Data.MySqlClient;

using clinic.forms.product.dialog;
using clinic.forms.selling;
using clinic.models;
using clinic.bill;
using clinic.forms.dialog;

using System.IO;

namespace clinic.forms.inspect
{
    public class formInspecDescription : Form
    {
        private Panel p1;
        private TabControl tabControl1;
        private TabPage tabPage1;
        private TabPage tabPage2;
        private GroupBox groupBox3;
        private Label label12;
        private Label label10;
        private Label label9;
        private Label label8;
        private Label label2;
        private GroupBox groupBox1;
        private TextBox str_date_create;
        private TextBox _sytmop_code;
        private Label label11;
        private DateTimePicker _dateregister;
        private Label label5;
        private GroupBox groupBox2;
        private TextBox _addr;
        private Label label7;
        private TextBox _email;
        private Label label6;
        private TextBox _tel;
        private Label label4;
        private TextBox _lastname;
        private Label label3;
        private TextBox _firstname;
        private Label label1;
        private TabPage tabPage3;
        private TabPage tabPage4;
        private TabPage tabPage5;
        private TabPage tabPage6;
        private Label _breed;
        private Label _age;
        private Label _gender;
        private Label _catename;
        private Label _petname;
        private GroupBox groupBox4;
        private TextBox _symptomdetail;
        private GroupBox groupBox5;
        private TextBox _healthcare_desc;
        private ButtonX buttonX1;
        /// <summary>
        /// The key for every query and write in this form. It is set once in the constructor, and
        /// get_data also shows it in the _sytmop_code box.
        /// </summary>
        private string symptom_code = "";
        private DataGridViewX gridDataAppointment;
        private ImageList imageList1;
        private string _pet_id = "";
        /// <summary>
        /// The customer id, filled by get_data and passed to create_sale when a new sale header is
        /// made. It stays empty if no symptom row is found.
        /// </summary>
        private string _cus_id = "";
        /// <summary>
        /// The sale code set by do_create_selling. The save button uses it afterward if it must add
        /// a missing overnight row, so do_create_selling has to run first.
        /// </summary>
        private string _sale_id = "";
        private Panel panel2;
        private Panel panel1;
        private Panel panel3;
        private Panel panel5;
        private Panel panel6;
        private Panel panel4;
        private DataGridViewX gridSale;
        private ButtonX buttonX2;
        private Panel panel7;
        private GroupBox groupBox6;
        private CheckBox chNumDay;
        private NumericUpDown _num_day;
        private Label label13;
        private Label label15;
        private Label lblTotalPrice;
        /// <summary>
        /// The sum of product lines, overnight and service charge, as last computed by
        /// cale_sale_total_service. do_create_selling recomputes it before deciding whether to
        /// write anything.
        /// </summary>
        private double TOTALPRICE = 0;
        /// <summary>
        /// The end date of a discharged record's overnight stay, read at load. When it is null,
        /// DateTime.Now is used as the end wherever nights are counted or saved.
        /// </summary>
        private DateTime? _overnight_end = null;
        public string sale_p_id = "";
        private Panel panel8;
        private DataGridViewTextBoxColumn Column1;
        private DataGridViewTextBoxColumn Column3;
        private DataGridViewTextBoxColumn Column5;
        private DataGridViewTextBoxColumn Column9;
        private DataGridViewTextBoxColumn Column2;
        private DataGridViewButtonXColumn Column8;
        private DataGridViewButtonXColumn Column11;
        private DataGridViewButtonXColumn Column6;
        private GroupBox groupBox7;
        private NumericUpDown _serviceChagre;
        private CheckBox chServiceCharge;
        private Panel panel10;
        private Panel panel9;
        private ButtonX buttonX4;
        private RadioButton rdoStatus2;
        private RadioButton rdoStatus1;
        private DateTimePicker dateTimePicker1;
        private Label label14;
        private Label lbldays;
        private CheckBox checkBoxNumDays;
        private Label label16;
        private Label txtweight;
        private Label label17;
        private ButtonX buttonX3;
        private PictureBox pictureBox1;
        private OpenFileDialog openFileDialog1;
        private DataGridViewTextBoxColumn dataGridViewTextBoxColumn1;
        private DataGridViewTextBoxColumn dataGridViewTextBoxColumn2;
        private DataGridViewTextBoxColumn dataGridViewTextBoxColumn3;
        private DataGridViewTextBoxColumn dataGridViewTextBoxColumn4;
        private DataGridViewTextBoxColumn Column7;
        private DataGridViewTextBoxColumn Column4;
        private DataGridViewTextBoxColumn Column10;
        private DataGridViewButtonXColumn Column12;
        private DataGridViewButtonXColumn dataGridViewButtonXColumn2;
        private IContainer components = null;
        /// <summary>
        /// Only stores the code and builds the controls. No data is read until the Load event.
        /// </summary>
        public formInspecDescription(string _symptom_code)
        {
            this.symptom_code = _symptom_code;
            this.InitializeComponent();
        }

        /// <summary>
        /// Fills the read-only fields from the symptom row. If no row is found, the fields, _pet_id
        /// and _cus_id keep their current values, which are empty at load.
        /// </summary>
        private void get_data()
        {
            DataRow d = models.Symptom.get_symptom_id(this.symptom_code);
            if (d == null)
            {
                return;
            }
            this.str_date_create.Text = func.date_only(d["symptom_date"].ToString());
            this._sytmop_code.Text = this.symptom_code;
            this._firstname.Text = d["cus_name"].ToString();
            this._lastname.Text = d["cus_lastname"].ToString();
            this._tel.Text = d["tel"].ToString();
            this._email.Text = d["email"].ToString();
            this._addr.Text = d["address"].ToString();
            this._petname.Text = d["pet_name"].ToString();
            this._catename.Text = d["category_name"].ToString();
            this._gender.Text = d["pet_gener_name"].ToString();
            this._age.Text = d["age"].ToString();
            this._breed.Text = d["breed"].ToString();
            this._symptomdetail.Text = d["symptom_list"].ToString();
            this.txtweight.Text = d["weight"].ToString();
            this._pet_id = d["pet_id"].ToString();
            this._cus_id = d["customer_id"].ToString();

            // Reuses d for the healthcare row, which the Load handler has already created if it
            // was missing.
            d = models.Healthcare.get_healthcare(this.symptom_code);
            if (d != null)
            {
                try
                {
                    // The path is relative to the working directory. It is the same photos folder
                    // that buttonX3_Click_2 copies into.
                    this.pictureBox1.ImageLocation = ("photos/" + d["photo"]);
                }
                catch (Exception)
                {
                }
                this._healthcare_desc.Text = d["healthcare_desc"].ToString();
                // Status F selects rdoStatus1 and any other value selects rdoStatus2. This matches
                // doSave, which writes F for rdoStatus1 and T otherwise.
                if (d["healthcare_status"].ToString() == "F")
                {
                    this.rdoStatus1.Checked = true;
                }
                else
                {
                    this.rdoStatus2.Checked = true;
                }
            }
        }

        /// <summary>
        /// Counts overnight nights between two dates as the difference in whole days (the times of
        /// day left out) minus one, made positive. Example: a start 5 days ago at any time gives
        /// -5, minus 1 gives -6, shown as 6 nights. A start of today gives 0 - 1 = -1, shown as 1.
        /// </summary>
        private void CheckDateDiff(DateTime st, DateTime ed)
        {
            try
            {
                TimeSpan ts = st.Date - ed.Date;
                // Subtracting two Date values gives a whole number of days, so Round only turns
                // the double into an integer value.
                double diffDay = Math.Round(ts.TotalDays);
                diffDay = diffDay - 1.0;
                if (diffDay < 0.0)
                {
                    diffDay = diffDay * -1.0;
                }
                this.lbldays.Text = diffDay.ToString() + "  คืน ";
                // _num_day has a Minimum of 1, so a result of 0 (a start date of tomorrow)
                // throws. The catch then leaves lbldays already set but _num_day unchanged.
                this._num_day.Value = Convert.ToDecimal(diffDay);
            }
            catch (Exception)
            {
            }
        }

        private void formInspecDescription_Load(object sender, EventArgs e)
        {
            try
            {
                // The healthcare row must exist before get_data reads it and before
                // update_healthcare_service_charge writes to it. If one of these four calls fails,
                // the message is shown and the rest of them are skipped, but the overnight and
                // sale loading below still runs.
                models.Healthcare.create_healthcare_not_exists(this.symptom_code);
                this.load_appointment();
                this.get_data();
                this.update_healthcare_service_charge();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
            // This reads rdoStatus2, so it must come after get_data.
            string qry = string.Format("select * from overnight where  symptom_code='{0}'   limit  1", MySqlHelper.EscapeString(this.symptom_code));
            DBHelper.query(qry);
            DataTable dt = DBHelper.getResult();
            if (dt.Rows.Count > 0)
            {
                // A discharged (treated) record counts its stay up to the end date saved with it.
                if (this.rdoStatus2.Checked && dt.Rows[0]["enddate"] != DBNull.Value)
                {
                    this._overnight_end = (DateTime)dt.Rows[0]["enddate"];
                }
                // Ticking the box fires checkBoxNumDays_CheckedChanged, which enables the picker
                // and runs CheckDateDiff on the picker's current value. _overnight_end is set
                // above first, so that call already uses the right end date.
                this.checkBoxNumDays.Checked = true;
                // Keeps only the first ten characters of the stored start date's text before
                // strtodate parses it.
                DateTime startDate = models.Sale.strtodate(dt.Rows[0]["startdate"].ToString().Substring(0, 10));
                // Setting the picker fires its ValueChanged handler when the value differs. The
                // explicit call below covers the case where the value is unchanged.
                this.dateTimePicker1.Value = startDate;
                // Passes today as the second date while the pet stays, so the night count reflects
                // the stay up to now, not the saved num_days; a discharged record passes its end date.
                this.CheckDateDiff(startDate, this._overnight_end ?? DateTime.Now);
            }
            // Runs after the status and night count are known. The total is then computed once
            // from everything loaded.
            this.LoadOrder(this.symptom_code);
            this.cale_sale_total_service();
        }

        /// <summary>
        /// Appends to gridSale without clearing it, so a second call would add the same rows again.
        /// </summary>
        private void LoadOrder(string symptom_code)
        {
            // The inner join leaves out a sale with no detail rows (only a service charge or an
            // overnight stay), so no empty product row is shown or saved again.
            string qry = string.Format("select *,sale_detail.price as sale_price  from sale  inner join  sale_detail on  sale.sale_id= sale_detail.sale_id  left outer join product on product.product_id = sale_detail.product_id left outer join product_type on product_type.product_type_id = product.type_product  where  sale.symptom_code = '{0}'  ", MySqlHelper.EscapeString(symptom_code));
            DBHelper.query(qry);
            DataTable da = DBHelper.getResult();
            // Grid cells hold strings: 4 is the price, 5 the amount and 6 the line sum. Column 1
            // keeps the product id, which is used later for merging and saving.
            for (int i = 0; i < da.Rows.Count; i++)
            {
                DataRow dr = da.Rows[i];
                this.gridSale.Rows.Add(new string[]
				{
					(i + 1).ToString(),
					dr["product_id"].ToString(),
					dr["name"].ToString(),
					dr["product_type_name"].ToString(),
					dr["sale_price"].ToString(),
					dr["amount"].ToString(),
					dr["sumprice"].ToString()
				});
            }
            qry = string.Format("select * from overnight where   symptom_code='{0}' ", MySqlHelper.EscapeString(symptom_code));
            DBHelper.query(qry);
            DataTable dt = DBHelper.getResult();
            if (dt.Rows.Count > 0 && this.rdoStatus2.Checked)
            {
            }
            // Only the first servicecharge row is used. Setting the value fires
            // _serviceChagre_ValueChanged, and ticking the box enables the input; both recompute
            // the total.
            qry = string.Format("select * from servicecharge where   symptom_code='{0}' ", MySqlHelper.EscapeString(symptom_code));
            DBHelper.query(qry);
            dt = DBHelper.getResult();
            if (dt.Rows.Count > 0)
            {
                this._serviceChagre.Value = Convert.ToDecimal(dt.Rows[0]["charge"].ToString());
                this.chServiceCharge.Checked = true;
            }
        }

        private void doSave()
        {

            // A blank or whitespace-only description is rejected and nothing is written. The form
            // switches to index 3, the tab that holds the description box.
            if (this._healthcare_desc.Text.Trim() == "")
            {
                MessageBox.Show("กรุณากรอกรายระเอียดการรักษา", "ตรวจสอบ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                this.tabControl1.SelectedIndex = 3;
            }
            else
            {
                string str_status = "T";
                if (this.rdoStatus1.Checked)
                {
                    str_status = "F";
                }
                // The WHERE clause matches on the _sytmop_code text box, which get_data fills with
                // symptom_code. That box is not read-only, so its current text decides which row
                // is updated.
                string qry = string.Concat(new string[]
				{
					"update   healthcare  set  healthcare_desc=\"",
					MySqlHelper.EscapeString(this._healthcare_desc.Text),
					"\"  , healthcare_status = \"",
					str_status,
					"\"  where  symptom_code=\"",
					MySqlHelper.EscapeString(this._sytmop_code.Text),
					"\"  "
				});
                DBHelper.exec(qry);
                MessageBox.Show("บันทึกข้อมูลการรักษาเสร็จเรียบร้อยแล้ว", "สถานะ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        }

        private void button_search_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// After CreateDialog returns, the grid is reloaded from the database so the new
        /// appointment shows.
        /// </summary>
        private void buttonX1_Click(object sender, EventArgs e)
        {
            forms.inspect.appointment.AppointmentCreateDialog dlg = new forms.inspect.appointment.AppointmentCreateDialog(this.symptom_code);
            dlg.CreateDialog();
            this.load_appointment();
        }

        /// <summary>
        /// Clears and refills the grid, so any reload shows inserts, edits and deletes. Column 1
        /// takes appointment_id, which the click handler reads back.
        /// </summary>
        private void load_appointment()
        {
            DataTable dt = models.Appointment.get_appointment(this.symptom_code);
            dt.TableName = "appointment";
            this.gridDataAppointment.Rows.Clear();
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                this.gridDataAppointment.Rows.Add(new string[]
				{
					(i + 1).ToString(),
					dt.Rows[i]["appointment_id"].ToString(),
					func.date_only(dt.Rows[i]["datecreate"].ToString()),
					dt.Rows[i]["appointment_datetime"].ToString(),
					dt.Rows[i]["appointment_desc"].ToString()
				});
            }
        }

        /// <summary>
        /// Column indexes follow the grid's column order: 5 edits, 6 prints and 7 deletes. A header
        /// click has RowIndex -1, which makes the Rows indexer throw. The empty catch swallows
        /// that, as it does any dialog failure.
        /// </summary>
        private void gridDataAppointment_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                string appointmentID = this.gridDataAppointment.Rows[e.RowIndex].Cells[1].Value.ToString();
                if (appointmentID != "")
                {
                    if (e.ColumnIndex == 5)
                    {
                        forms.inspect.appointment.AppointmentEditDialog dlg = new forms.inspect.appointment.AppointmentEditDialog(appointmentID);
                        dlg.getUpdateDialog();
                        this.load_appointment();
                    }
                    else if (e.ColumnIndex == 6)
                    {
                        clinic.bill.formAppointment fa = new clinic.bill.formAppointment(appointmentID);
                        fa.Show();
                    }
                    else if (e.ColumnIndex == 7)
                    {
                        if (MessageBox.Show("ต้องการลบข้อมูล", "ยืนยัน", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) != DialogResult.Cancel)
                        {
                            models.Appointment.remove(appointmentID);
                            this.load_appointment();
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Numbers column 0 from 1 in row order, after rows are removed or added again.
        /// </summary>
        private void autorun()
        {
            for (int i = 0; i < this.gridSale.Rows.Count; i++)
            {
                this.gridSale.Rows[i].Cells[0].Value = (i + 1).ToString();
            }
        }

        private void buttonX2_Click(object sender, EventArgs e)
        {
            ProductDialog pdlg = new ProductDialog();
            DataRow product = pdlg.ShowSelectProductDialog();
            if (product != null)
            {
                // The next row number, written to the first column; autorun
                // renumbers afterward anyway.
                int rowNumber = this.gridSale.Rows.Count + 1;
                int Qty_add = 0;
                // A row for the same product is removed and its amount carried into Qty_add, so
                // that product ends up as one row at the bottom. Example: a row with amount 2 plus
                // 3 from the dialog gives one new row of 5. At a price of 40, its sum is 200.
                for (int i = 0; i < this.gridSale.Rows.Count; i++)
                {
                    if (this.gridSale.Rows[i].Cells[1].Value.ToString() == product["product_id"].ToString())
                    {
                        Qty_add = Convert.ToInt32(this.gridSale.Rows[i].Cells[5].Value.ToString());
                        this.gridSale.Rows.RemoveAt(i);
                    }
                }
                dialogQty dlgQty = new dialogQty();
                int Qty = dlgQty.getQty() + Qty_add;
                // The price comes from the product row just chosen, not from the removed grid row.
                double sumprice = Qty * Convert.ToDouble(product["price"].ToString());
                this.gridSale.Rows.Add(new string[]
				{
					rowNumber.ToString(),
					product["product_id"].ToString(),
					product["name"].ToString(),
					product["product_type_name"].ToString(),
					product["price"].ToString(),
					Qty.ToString(),
					sumprice.ToString()
				});
                this.autorun();
                this.cale_sale_total_service();
            }
        }

        private void cale_sale_total_service()
        {
            double totalprice = 0.0;
            double sumOvenight = 0.0;
            double ServiceCharges = 0.0;
            this.TOTALPRICE = 0.0;
            // Line totals are recomputed as price times amount (cells 4 and 5) instead of being
            // read from cell 6. A row whose cells fail to parse adds nothing.
            for (int i = 0; i < this.gridSale.Rows.Count; i++)
            {
                try
                {
                    double price = Convert.ToDouble(this.gridSale.Rows[i].Cells[4].Value.ToString());
                    double qty = Convert.ToDouble(this.gridSale.Rows[i].Cells[5].Value.ToString());
                    double sum = qty * price;
                    totalprice += sum;
                }
                catch (Exception)
                {
                }
            }
            // The overnight part uses _num_day, which CheckDateDiff sets to the shown night count.
            // With the box unticked it adds nothing.
            if (this.checkBoxNumDays.Checked && this._num_day.Value > 0m)
            {
                sumOvenight = Convert.ToDouble(this._num_day.Value) * AppConfig.overnight;
            }
            if (this.chServiceCharge.Checked)
            {
                try
                {
                    ServiceCharges = Convert.ToDouble(this._serviceChagre.Value);
                }
                catch (Exception)
                {
                }
            }
            // Example: lines of 200 and 150, 3 nights at an overnight rate of 300, and a charge of
            // 100 give 350 + 900 + 100 = 1350.
            totalprice = totalprice + sumOvenight + ServiceCharges;
            // ToString("C") uses the current culture's currency format. Remove(0, 1) drops its
            // first character, which is the symbol when the culture puts it in front, so 1350
            // shows as text like 1,350.00.
            this.lblTotalPrice.Text = totalprice.ToString("C").Remove(0, 1);
            this.TOTALPRICE = totalprice;
        }

        /// <summary>
        /// chNumDay and _num_day are created hidden. This handler toggles whether the input is
        /// enabled and recalculates the total.
        /// </summary>
        private void chNumDay_CheckedChanged(object sender, EventArgs e)
        {
            if (this.chNumDay.Checked)
            {
                this._num_day.Enabled = true;
            }
            else
            {
                this._num_day.Enabled = false;
            }
            this.cale_sale_total_service();
        }

        /// <summary>
        /// Fires whenever CheckDateDiff writes a new night count, which keeps the total up to date.
        /// </summary>
        private void _num_day_ValueChanged(object sender, EventArgs e)
        {
            this.cale_sale_total_service();
        }

        /// <summary>
        /// Writes the sale. It creates a sale header if none exists for the symptom code, records
        /// overnight and service charge, then replaces all sale_detail rows with the grid. Nothing
        /// is written when the total is 0 and the symptom code has no sale yet.
        /// </summary>
        private void do_create_selling()
        {
            this.cale_sale_total_service();
            // An empty result from sale_exists means there is no sale header yet. A new code is
            // then created with a total of 0, and the total is set at the end.
            string sale_id = models.Sale.sale_exists(this.symptom_code);
            if (this.TOTALPRICE > 0.0 || sale_id != "")
            {
                string sale_code = "";
                if (sale_id == "")
                {
                    sale_code = models.Sale.get_sale_code();
                    models.Sale.create_sale(sale_code, this._cus_id, 0.0, this.symptom_code);
                }
                else
                {
                    sale_code = sale_id;
                }
                this._sale_id = sale_code;
                double sum_total = 0.0;
                double overnight_price = 0.0;
                double service_charge = 0.0;
                // When ticked, an overnight row is written through add_overnight with a price of
                // 0, and the save button later sets its charge, end date and night count. When
                // unticked, the symptom's overnight row is deleted.
                if (this.checkBoxNumDays.Checked)
                {
                    overnight_price = Convert.ToDouble(this._num_day.Value) * AppConfig.overnight;
                    overnight_price = 0.0;
                    models.Sale.add_overnight(this.symptom_code, sale_code, this._num_day.Value.ToString(), overnight_price.ToString(), this.dateTimePicker1.Value.ToString("yyyy-MM-dd"));
                }
                else
                {
                    string sql = string.Format("delete  from   overnight  where  symptom_code='{0}' ", MySqlHelper.EscapeString(this.symptom_code));
                    DBHelper.exec(sql);
                }
                // A charge is stored only when the box is ticked and the value is above 0.
                // Otherwise the servicecharge row is deleted so the database matches the form.
                if (this.chServiceCharge.Checked && this._serviceChagre.Value > 0m)
                {
                    service_charge = Convert.ToDouble(this._serviceChagre.Value);
                    models.Sale.add_service_charge(this.symptom_code, sale_code, this._serviceChagre.Value.ToString());
                }
                else
                {
                    DBHelper.exec("delete from servicecharge where symptom_code=@symptom_code", new MySqlParameter("@symptom_code", this.symptom_code));
                }
                // All detail rows of the sale are deleted and rewritten from the grid, so removed
                // lines disappear and merged lines are stored once. A row that fails to insert or
                // parse is skipped and left out of sum_total.
                string sql2 = string.Format("delete  from  sale_detail where  sale_id='{0}' ", MySqlHelper.EscapeString(sale_code));
                DBHelper.exec(sql2);
                for (int i = 0; i < this.gridSale.Rows.Count; i++)
                {
                    try
                    {
                        models.Sale.create_sale_items(sale_code, this.gridSale.Rows[i].Cells[1].Value.ToString(), this.gridSale.Rows[i].Cells[5].Value.ToString(), this.gridSale.Rows[i].Cells[4].Value.ToString(), this.gridSale.Rows[i].Cells[6].Value.ToString());
                        sum_total += Convert.ToDouble(this.gridSale.Rows[i].Cells[6].Value.ToString());
                    }
                    catch (Exception)
                    {
                    }
                }
                // sum_total is the grid's line sums from cell 6 plus overnight_price.
                // update_sale_totalprice stores it on the header.
                sum_total += overnight_price;
                models.Sale.update_sale_totalprice(sale_code, sum_total.ToString());
                // Runs after the servicecharge row has been written or deleted.
                this.update_healthcare_service_charge();
            }
        }

        private void update_healthcare_service_charge()
        {
            models.Healthcare.update_healthcare_service_charge(this.symptom_code);
        }

        private void reset_form_sale()
        {
            this.gridSale.Rows.Clear();
            this._num_day.Value = 1m;
            this.lblTotalPrice.Text = "0";
        }

        private void do_print_bill(string sale_id)
        {
            formBillServiceCharge fb = new formBillServiceCharge(sale_id);
            fb.Show();
        }

        private void buttonX3_Click(object sender, EventArgs e)
        {

        }

        private void buttonX4_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Column 7 edits quantity and recomputes that row's sum. Column 8 deletes the row after
        /// confirmation. Header clicks (row -1) edit nothing. Without a try, the edit branch throws
        /// on unparsable cells.
        /// </summary>
        private void gridSale_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.ColumnIndex == 7 && e.RowIndex >= 0)
            {
                dlgEditQty dlgqty = new dlgEditQty();
                // The edit dialog starts at the row's current amount. Its result replaces cell 5,
                // and cell 6 becomes price times the new amount, for example 4 at 40 gives 160.
                dlgqty.amount_v.Value = Convert.ToInt32(this.gridSale.Rows[e.RowIndex].Cells[5].Value.ToString());
                int Qty = dlgqty.getQty();
                this.gridSale.Rows[e.RowIndex].Cells[5].Value = Qty;
                double price = Convert.ToDouble(this.gridSale.Rows[e.RowIndex].Cells[4].Value.ToString());
                double sum = Qty * price;
                this.gridSale.Rows[e.RowIndex].Cells[6].Value = sum.ToString();
                this.autorun();
                this.cale_sale_total_service();
            }
            try
            {
                if (e.ColumnIndex == 8)
                {
                    if (MessageBox.Show("ยืนยันการลบรายการเวชภัณฑ์", "ลบรายการ", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) != DialogResult.Cancel)
                    {
                        this.gridSale.Rows.RemoveAt(e.RowIndex);
                        this.cale_sale_total_service();
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Unticking disables the input, and the recalculation drops the charge from the total. The
        /// value itself is kept.
        /// </summary>
        private void chServiceCharge_CheckedChanged(object sender, EventArgs e)
        {
            if (this.chServiceCharge.Checked)
            {
                this._serviceChagre.Enabled = true;
            }
            else
            {
                this._serviceChagre.Enabled = false;
            }
            this.cale_sale_total_service();
        }

        private void _serviceChagre_ValueChanged(object sender, EventArgs e)
        {
            this.cale_sale_total_service();
        }

        /// <summary>
        /// Save button. It writes the sale first, then the treatment notes. When overnight is
        /// ticked it sets enddate to today (a discharged record keeps its saved one) and writes
        /// num_days and a 300-per-night charge to the overnight row; otherwise it deletes the
        /// overnight row.
        /// </summary>
        private void buttonX4_Click_1(object sender, EventArgs e)
        {
            // do_create_selling runs first so _sale_id is set before add_overnight below may need
            // it. The sale is written even if doSave then rejects a blank description.
            this.do_create_selling();
            this.doSave();
            if (this.checkBoxNumDays.Checked)
            {
                string[] days = this.lbldays.Text.Split(new char[]
				{
					' '
				});
                // Reads the night count from the first word of lbldays, which CheckDateDiff fills
                // when the box is ticked or the start date changes.
                int numDays = Convert.ToInt32(days[0]);
                // The charge is the night count times AppConfig.overnight, as a float.
                float overnight = numDays * (float)AppConfig.overnight;
                string sql = "select * from overnight where  symptom_code='" + MySqlHelper.EscapeString(this.symptom_code) + "'  ";
                DBHelper.query(sql);
                DataTable dt = DBHelper.getResult();
                // The overnight row is added only when it is missing; the update after it always
                // sets end date, night count and charge. Example: 3 nights at a rate of 300 stores
                // num_days 3 and service_charge 900.
                if (dt.Rows.Count == 0)
                {
                    models.Sale.add_overnight(this.symptom_code, this._sale_id, this._num_day.Value.ToString(), overnight.ToString(), this.dateTimePicker1.Value.ToString("yyyy-MM-dd"));
                }
                // The placeholders are {0} end date, {1} nights, {2} symptom code and {3} charge,
                // so the argument list is not in SQL order.
                string sql2 = string.Format("update  overnight  set  enddate='{0}' , num_days='{1}' , service_charge ='{3}'  where  symptom_code='{2}' ", (this._overnight_end ?? DateTime.Now).ToString("yyyy-MM-dd"), numDays, MySqlHelper.EscapeString(this.symptom_code), overnight);
                DBHelper.exec(sql2);
            }
            else
            {
                string sql3 = "delete  from  overnight where symptom_code='" + MySqlHelper.EscapeString(this.symptom_code) + "' ";
                DBHelper.exec(sql3);
            }
        }

        /// <summary>
        /// Counts nights from the picked start to the discharge end or today. The total then
        /// updates, through _num_day's ValueChanged when the count changes and through the explicit
        /// call below otherwise.
        /// </summary>
        private void dateTimePicker1_ValueChanged(object sender, EventArgs e)
        {
            this.CheckDateDiff(this.dateTimePicker1.Value, this._overnight_end ?? DateTime.Now);
            this.cale_sale_total_service();
        }

        private void buttonX3_Click_1(object sender, EventArgs e)
        {

         }

        private void CheckTimePicker()
        {
            if (this.checkBoxNumDays.Checked)
            {
                this.dateTimePicker1.Enabled = true;
            }
            else
            {
                this.dateTimePicker1.Enabled = false;
            }
        }

        /// <summary>
        /// Also recounts nights, so ticking the box shows and prices the stay at once. Unticking
        /// recounts too, but the total then leaves the overnight part out.
        /// </summary>
        private void checkBoxNumDays_CheckedChanged(object sender, EventArgs e)
        {
            this.CheckTimePicker();
            this.dateTimePicker1_ValueChanged(sender, e);
        }

        /// <summary>
        /// Copies the chosen photo into the relative photos folder under the symptom code with the
        /// photo's extension and stores only that name, so records never share a file. The
        /// record's earlier photo of the same name is replaced.
        /// </summary>
        private void buttonX3_Click_2(object sender, EventArgs e)
        {
            if (this.openFileDialog1.ShowDialog() != DialogResult.Cancel)
            {
                string path = this.openFileDialog1.FileName;
                // Splits on both separators to get the file name, then keeps only its extension
                // after the symptom code. For example, a picked x.JPG for code S1 becomes
                // photos/S1.JPG.
                string[] filename = path.Split(new char[]
                {
                    '\\', '/'
                });
                filename[filename.Length - 1] = this.symptom_code + Path.GetExtension(filename[filename.Length - 1]);
                try
                {
                    // File.Copy without an overwrite flag throws when the target exists, so the
                    // old file is deleted first. Any file or database error is shown, and the
                    // remaining steps in the try are skipped.
                    if (File.Exists("photos/" + filename[filename.Length - 1]))
                    {
                        File.Delete("photos/" + filename[filename.Length - 1]);
                    }
                    File.Copy(path, "photos/" + filename[filename.Length - 1]);
                    this.pictureBox1.ImageLocation = "photos/" + filename[filename.Length - 1];
                    string qry = string.Format("update  healthcare  set  photo='{0}'  where  symptom_code='{1}'  ", MySqlHelper.EscapeString(filename[filename.Length - 1]), MySqlHelper.EscapeString(this.symptom_code));
                    DBHelper.exec(qry);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
            }
        }

        /// <summary>
        /// ImageLocation is null until a photo path is set. File.Exists returns false for null or a
        /// missing file, so the viewer opens only for a file on disk.
        /// </summary>
        private void pictureBox1_Click(object sender, EventArgs e)
        {
            string img = this.pictureBox1.ImageLocation;
            if (File.Exists(img))
            {
                dlgPhoto dlgPhoto = new dlgPhoto();
                dlgPhoto.showPhoto(this.pictureBox1.ImageLocation);
            }
        }

        /// <summary>
        /// Disposes the designer container, which owns imageList1, before the base form is
        /// disposed.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The column order fixes the indexes the handlers use. In gridSale: 0
        /// number, 1 hidden product id, 2 name, 3 type, 4 price, 5 amount, 6 sum, 7 edit, 8 delete.
        /// In gridDataAppointment, 1 is the hidden id and 5, 6 and 7 are edit, print and delete.
        /// _num_day and chNumDay are created hidden, and both numeric inputs have a minimum of 1,
        /// so _num_day cannot hold 0.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            DataGridViewCellStyle dataGridViewCellStyle = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle3 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle4 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle5 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle6 = new DataGridViewCellStyle();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(formInspecDescription));
            DataGridViewCellStyle dataGridViewCellStyle7 = new DataGridViewCellStyle();
            this.p1 = new Panel();
            this.panel10 = new Panel();
            this.tabControl1 = new TabControl();
            this.tabPage1 = new TabPage();
            this.groupBox3 = new GroupBox();
            this.label16 = new Label();
            this.txtweight = new Label();
            this.label17 = new Label();
            this._breed = new Label();
            this._age = new Label();
            this._gender = new Label();
            this._catename = new Label();
            this._petname = new Label();
            this.label12 = new Label();
            this.label10 = new Label();
            this.label9 = new Label();
            this.label8 = new Label();
            this.label2 = new Label();
            this.groupBox1 = new GroupBox();
            this.str_date_create = new TextBox();
            this._sytmop_code = new TextBox();
            this.label11 = new Label();
            this._dateregister = new DateTimePicker();
            this.label5 = new Label();
            this.tabPage2 = new TabPage();
            this.groupBox2 = new GroupBox();
            this._addr = new TextBox();
            this.label7 = new Label();
            this._email = new TextBox();
            this.label6 = new Label();
            this._tel = new TextBox();
            this.label4 = new Label();
            this._lastname = new TextBox();
            this.label3 = new Label();
            this._firstname = new TextBox();
            this.label1 = new Label();
            this.tabPage3 = new TabPage();
            this.groupBox4 = new GroupBox();
            this._symptomdetail = new TextBox();
            this.tabPage4 = new TabPage();
            this.groupBox5 = new GroupBox();
            this._healthcare_desc = new TextBox();
            this.tabPage5 = new TabPage();
            this.panel2 = new Panel();
            this.gridDataAppointment = new DataGridViewX();
            this.Column1 = new DataGridViewTextBoxColumn();
            this.Column3 = new DataGridViewTextBoxColumn();
            this.Column5 = new DataGridViewTextBoxColumn();
            this.Column9 = new DataGridViewTextBoxColumn();
            this.Column2 = new DataGridViewTextBoxColumn();
            this.Column8 = new DataGridViewButtonXColumn();
            this.Column11 = new DataGridViewButtonXColumn();
            this.Column6 = new DataGridViewButtonXColumn();
            this.panel1 = new Panel();
            this.panel3 = new Panel();
            this.tabPage6 = new TabPage();
            this.panel5 = new Panel();
            this.gridSale = new DataGridViewX();
            this.panel6 = new Panel();
            this.panel8 = new Panel();
            this.label15 = new Label();
            this.lblTotalPrice = new Label();
            this.label13 = new Label();
            this.panel4 = new Panel();
            this.groupBox7 = new GroupBox();
            this._serviceChagre = new NumericUpDown();
            this.chServiceCharge = new CheckBox();
            this.groupBox6 = new GroupBox();
            this.checkBoxNumDays = new CheckBox();
            this.lbldays = new Label();
            this.label14 = new Label();
            this.dateTimePicker1 = new DateTimePicker();
            this.panel7 = new Panel();
            this.buttonX2 = new ButtonX();
            this.imageList1 = new ImageList(this.components);
            this.panel9 = new Panel();
            this.rdoStatus2 = new RadioButton();
            this.rdoStatus1 = new RadioButton();
            this.buttonX4 = new ButtonX();
            this._num_day = new NumericUpDown();
            this.chNumDay = new CheckBox();
            this.buttonX3 = new ButtonX();
            this.openFileDialog1 = new OpenFileDialog();
            this.dataGridViewTextBoxColumn1 = new DataGridViewTextBoxColumn();
            this.dataGridViewTextBoxColumn2 = new DataGridViewTextBoxColumn();
            this.dataGridViewTextBoxColumn3 = new DataGridViewTextBoxColumn();
            this.dataGridViewTextBoxColumn4 = new DataGridViewTextBoxColumn();
            this.Column7 = new DataGridViewTextBoxColumn();
            this.Column4 = new DataGridViewTextBoxColumn();
            this.Column10 = new DataGridViewTextBoxColumn();
            this.Column12 = new DataGridViewButtonXColumn();
            this.dataGridViewButtonXColumn2 = new DataGridViewButtonXColumn();
            this.pictureBox1 = new PictureBox();
            this.buttonX1 = new ButtonX();
            this.p1.SuspendLayout();
            this.panel10.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.tabPage3.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.tabPage4.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.tabPage5.SuspendLayout();
            this.panel2.SuspendLayout();
            ((ISupportInitialize)this.gridDataAppointment).BeginInit();
            this.panel1.SuspendLayout();
            this.panel3.SuspendLayout();
            this.tabPage6.SuspendLayout();
            this.panel5.SuspendLayout();
            ((ISupportInitialize)this.gridSale).BeginInit();
            this.panel6.SuspendLayout();
            this.panel4.SuspendLayout();
            this.groupBox7.SuspendLayout();
            ((ISupportInitialize)this._serviceChagre).BeginInit();
            this.groupBox6.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel9.SuspendLayout();
            ((ISupportInitialize)this._num_day).BeginInit();
            ((ISupportInitialize)this.pictureBox1).BeginInit();
            base.SuspendLayout();
            this.p1.Controls.Add(this.panel10);
            this.p1.Controls.Add(this.panel9);
            this.p1.Dock = DockStyle.Fill;
            this.p1.Location = new Point(0, 0);
            this.p1.Name = "p1";
            this.p1.Padding = new Padding(12);
            this.p1.Size = new Size(1220, 608);
            this.p1.TabIndex = 0;
            this.panel10.Controls.Add(this.tabControl1);
            this.panel10.Dock = DockStyle.Fill;
            this.panel10.Location = new Point(12, 74);
            this.panel10.Name = "panel10";
            this.panel10.Size = new Size(1196, 522);
            this.panel10.TabIndex = 2;
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Controls.Add(this.tabPage2);
            this.tabControl1.Controls.Add(this.tabPage3);
            this.tabControl1.Controls.Add(this.tabPage4);
            this.tabControl1.Controls.Add(this.tabPage5);
            this.tabControl1.Controls.Add(this.tabPage6);
            this.tabControl1.Dock = DockStyle.Fill;
            this.tabControl1.ImageList = this.imageList1;
            this.tabControl1.Location = new Point(0, 0);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new Size(1196, 522);
            this.tabControl1.TabIndex = 0;
            this.tabPage1.Controls.Add(this.groupBox3);
            this.tabPage1.Controls.Add(this.groupBox1);
            this.tabPage1.ImageIndex = 6;
            this.tabPage1.Location = new Point(4, 31);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new Padding(7);
            this.tabPage1.Size = new Size(1188, 487);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "ข้อมูลสัตว์เลี้ยง";
            this.tabPage1.UseVisualStyleBackColor = true;
            this.groupBox3.Controls.Add(this.label16);
            this.groupBox3.Controls.Add(this.txtweight);
            this.groupBox3.Controls.Add(this.label17);
            this.groupBox3.Controls.Add(this._breed);
            this.groupBox3.Controls.Add(this._age);
            this.groupBox3.Controls.Add(this._gender);
            this.groupBox3.Controls.Add(this._catename);
            this.groupBox3.Controls.Add(this._petname);
            this.groupBox3.Controls.Add(this.label12);
            this.groupBox3.Controls.Add(this.label10);
            this.groupBox3.Controls.Add(this.label9);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Controls.Add(this.label2);
            this.groupBox3.Dock = DockStyle.Top;
            this.groupBox3.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.groupBox3.ForeColor = Color.Black;
            this.groupBox3.Location = new Point(7, 107);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new Size(1174, 292);
            this.groupBox3.TabIndex = 39;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "ข้อมูลสัตว์เลี้ยง";
            this.label16.BackColor = Color.Transparent;
            this.label16.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label16.ForeColor = Color.Black;
            this.label16.Location = new Point(254, 207);
            this.label16.Name = "label16";
            this.label16.Size = new Size(56, 23);
            this.label16.TabIndex = 49;
            this.label16.Text = "Kg";
            this.txtweight.BackColor = Color.WhiteSmoke;
            this.txtweight.BorderStyle = BorderStyle.FixedSingle;
            this.txtweight.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.txtweight.ForeColor = Color.Black;
            this.txtweight.Location = new Point(117, 199);
            this.txtweight.Name = "txtweight";
            this.txtweight.Size = new Size(121, 31);
            this.txtweight.TabIndex = 48;
            this.label17.BackColor = Color.Transparent;
            this.label17.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label17.ForeColor = Color.Black;
            this.label17.Location = new Point(21, 207);
            this.label17.Name = "label17";
            this.label17.Size = new Size(56, 23);
            this.label17.TabIndex = 47;
            this.label17.Text = "น้ำหนัก";
            this._breed.BackColor = Color.WhiteSmoke;
            this._breed.BorderStyle = BorderStyle.FixedSingle;
            this._breed.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this._breed.ForeColor = Color.Black;
            this._breed.Location = new Point(117, 238);
            this._breed.Name = "_breed";
            this._breed.Size = new Size(254, 31);
            this._breed.TabIndex = 46;
            this._age.BackColor = Color.WhiteSmoke;
            this._age.BorderStyle = BorderStyle.FixedSingle;
            this._age.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this._age.ForeColor = Color.Black;
            this._age.Location = new Point(117, 121);
            this._age.Name = "_age";
            this._age.Size = new Size(121, 31);
            this._age.TabIndex = 45;
            this._gender.BackColor = Color.WhiteSmoke;
            this._gender.BorderStyle = BorderStyle.FixedSingle;
            this._gender.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this._gender.ForeColor = Color.Black;
            this._gender.Location = new Point(117, 160);
            this._gender.Name = "_gender";
            this._gender.Size = new Size(121, 31);
            this._gender.TabIndex = 44;
            this._catename.BackColor = Color.WhiteSmoke;
            this._catename.BorderStyle = BorderStyle.FixedSingle;
            this._catename.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this._catename.ForeColor = Color.Black;
            this._catename.Location = new Point(117, 82);
            this._catename.Name = "_catename";
            this._catename.Size = new Size(327, 31);
            this._catename.TabIndex = 43;
            this._petname.BackColor = Color.WhiteSmoke;
            this._petname.BorderStyle = BorderStyle.FixedSingle;
            this._petname.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this._petname.ForeColor = Color.Black;
            this._petname.Location = new Point(117, 43);
            this._petname.Name = "_petname";
            this._petname.Size = new Size(327, 31);
            this._petname.TabIndex = 42;
            this.label12.BackColor = Color.Transparent;
            this.label12.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label12.ForeColor = Color.Black;
            this.label12.Location = new Point(21, 168);
            this.label12.Name = "label12";
            this.label12.Size = new Size(37, 23);
            this.label12.TabIndex = 41;
            this.label12.Text = "เพศ";
            this.label10.BackColor = Color.Transparent;
            this.label10.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label10.ForeColor = Color.Black;
            this.label10.Location = new Point(18, 246);
            this.label10.Name = "label10";
            this.label10.Size = new Size(77, 23);
            this.label10.TabIndex = 39;
            this.label10.Text = "สายพันธ์";
            this.label9.BackColor = Color.Transparent;
            this.label9.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label9.ForeColor = Color.Black;
            this.label9.Location = new Point(21, 127);
            this.label9.Name = "label9";
            this.label9.Size = new Size(77, 23);
            this.label9.TabIndex = 36;
            this.label9.Text = "อายุ / ปี";
            this.label8.BackColor = Color.Transparent;
            this.label8.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label8.ForeColor = Color.Black;
            this.label8.Location = new Point(18, 90);
            this.label8.Name = "label8";
            this.label8.Size = new Size(59, 23);
            this.label8.TabIndex = 35;
            this.label8.Text = "ประเภท";
            this.label2.BackColor = Color.Transparent;
            this.label2.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label2.ForeColor = Color.Black;
            this.label2.Location = new Point(18, 44);
            this.label2.Name = "label2";
            this.label2.Size = new Size(93, 23);
            this.label2.TabIndex = 33;
            this.label2.Text = "ชื่อสัตว์เลี้ยง";
            this.groupBox1.Controls.Add(this.str_date_create);
            this.groupBox1.Controls.Add(this._sytmop_code);
            this.groupBox1.Controls.Add(this.label11);
            this.groupBox1.Controls.Add(this._dateregister);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Dock = DockStyle.Top;
            this.groupBox1.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.groupBox1.ForeColor = Color.Black;
            this.groupBox1.Location = new Point(7, 7);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new Size(1174, 100);
            this.groupBox1.TabIndex = 37;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "รายละเอียด";
            this.str_date_create.BackColor = Color.WhiteSmoke;
            this.str_date_create.BorderStyle = BorderStyle.FixedSingle;
            this.str_date_create.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.str_date_create.ForeColor = Color.Brown;
            this.str_date_create.Location = new Point(237, 54);
            this.str_date_create.Multiline = true;
            this.str_date_create.Name = "str_date_create";
            this.str_date_create.Size = new Size(190, 31);
            this.str_date_create.TabIndex = 34;
            this._sytmop_code.BackColor = Color.WhiteSmoke;
            this._sytmop_code.BorderStyle = BorderStyle.FixedSingle;
            this._sytmop_code.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._sytmop_code.ForeColor = Color.Brown;
            this._sytmop_code.Location = new Point(21, 54);
            this._sytmop_code.Multiline = true;
            this._sytmop_code.Name = "_sytmop_code";
            this._sytmop_code.Size = new Size(190, 31);
            this._sytmop_code.TabIndex = 33;
            this.label11.BackColor = Color.Transparent;
            this.label11.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label11.ForeColor = Color.SteelBlue;
            this.label11.Location = new Point(18, 28);
            this.label11.Name = "label11";
            this.label11.Size = new Size(120, 23);
            this.label11.TabIndex = 32;
            this.label11.Text = "เลขที่ลงทะเบียน";
            this._dateregister.Location = new Point(543, 52);
            this._dateregister.Name = "_dateregister";
            this._dateregister.Size = new Size(117, 23);
            this._dateregister.TabIndex = 1;
            this._dateregister.Visible = false;
            this.label5.BackColor = Color.Transparent;
            this.label5.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label5.ForeColor = Color.SteelBlue;
            this.label5.Location = new Point(234, 30);
            this.label5.Name = "label5";
            this.label5.Size = new Size(120, 23);
            this.label5.TabIndex = 31;
            this.label5.Text = "วันที่ลงทะเบียน";
            this.tabPage2.Controls.Add(this.groupBox2);
            this.tabPage2.ImageKey = "24.png";
            this.tabPage2.Location = new Point(4, 31);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Padding = new Padding(7);
            this.tabPage2.Size = new Size(1188, 487);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "ข้อมูลลูกค้า";
            this.tabPage2.UseVisualStyleBackColor = true;
            this.groupBox2.Controls.Add(this._addr);
            this.groupBox2.Controls.Add(this.label7);
            this.groupBox2.Controls.Add(this._email);
            this.groupBox2.Controls.Add(this.label6);
            this.groupBox2.Controls.Add(this._tel);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Controls.Add(this._lastname);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this._firstname);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Dock = DockStyle.Top;
            this.groupBox2.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.groupBox2.ForeColor = Color.Black;
            this.groupBox2.Location = new Point(7, 7);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new Size(1174, 228);
            this.groupBox2.TabIndex = 39;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "ข้อมูลลูกค้า";
            this._addr.BackColor = Color.WhiteSmoke;
            this._addr.BorderStyle = BorderStyle.FixedSingle;
            this._addr.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._addr.Location = new Point(21, 146);
            this._addr.Multiline = true;
            this._addr.Name = "_addr";
            this._addr.ReadOnly = true;
            this._addr.Size = new Size(822, 66);
            this._addr.TabIndex = 6;
            this.label7.BackColor = Color.Transparent;
            this.label7.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label7.ForeColor = Color.Black;
            this.label7.Location = new Point(18, 120);
            this.label7.Name = "label7";
            this.label7.Size = new Size(120, 23);
            this.label7.TabIndex = 39;
            this.label7.Text = "ที่อยู่";
            this._email.BackColor = Color.WhiteSmoke;
            this._email.BorderStyle = BorderStyle.FixedSingle;
            this._email.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._email.Location = new Point(653, 82);
            this._email.Multiline = true;
            this._email.Name = "_email";
            this._email.ReadOnly = true;
            this._email.Size = new Size(190, 31);
            this._email.TabIndex = 5;
            this.label6.BackColor = Color.Transparent;
            this.label6.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label6.ForeColor = Color.Black;
            this.label6.Location = new Point(650, 56);
            this.label6.Name = "label6";
            this.label6.Size = new Size(120, 23);
            this.label6.TabIndex = 37;
            this.label6.Text = "อีเมล";
            this._tel.BackColor = Color.WhiteSmoke;
            this._tel.BorderStyle = BorderStyle.FixedSingle;
            this._tel.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._tel.Location = new Point(440, 82);
            this._tel.MaxLength = 10;
            this._tel.Multiline = true;
            this._tel.Name = "_tel";
            this._tel.ReadOnly = true;
            this._tel.Size = new Size(190, 31);
            this._tel.TabIndex = 4;
            this.label4.BackColor = Color.Transparent;
            this.label4.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label4.ForeColor = Color.Black;
            this.label4.Location = new Point(437, 56);
            this.label4.Name = "label4";
            this.label4.Size = new Size(120, 23);
            this.label4.TabIndex = 35;
            this.label4.Text = "เบอร์โทรศัพท์";
            this._lastname.BackColor = Color.WhiteSmoke;
            this._lastname.BorderStyle = BorderStyle.FixedSingle;
            this._lastname.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._lastname.Location = new Point(229, 82);
            this._lastname.Multiline = true;
            this._lastname.Name = "_lastname";
            this._lastname.ReadOnly = true;
            this._lastname.Size = new Size(190, 31);
            this._lastname.TabIndex = 3;
            this.label3.BackColor = Color.Transparent;
            this.label3.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label3.ForeColor = Color.Black;
            this.label3.Location = new Point(226, 56);
            this.label3.Name = "label3";
            this.label3.Size = new Size(120, 23);
            this.label3.TabIndex = 33;
            this.label3.Text = "นามสกุล";
            this._firstname.BackColor = Color.WhiteSmoke;
            this._firstname.BorderStyle = BorderStyle.FixedSingle;
            this._firstname.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._firstname.Location = new Point(21, 82);
            this._firstname.Multiline = true;
            this._firstname.Name = "_firstname";
            this._firstname.ReadOnly = true;
            this._firstname.Size = new Size(190, 31);
            this._firstname.TabIndex = 2;
            this.label1.BackColor = Color.Transparent;
            this.label1.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label1.ForeColor = Color.Black;
            this.label1.Location = new Point(18, 56);
            this.label1.Name = "label1";
            this.label1.Size = new Size(120, 23);
            this.label1.TabIndex = 31;
            this.label1.Text = "ชื่อลูกค้า";
            this.tabPage3.Controls.Add(this.groupBox4);
            this.tabPage3.ImageKey = "25.png";
            this.tabPage3.Location = new Point(4, 31);
            this.tabPage3.Name = "tabPage3";
            this.tabPage3.Padding = new Padding(7);
            this.tabPage3.Size = new Size(1188, 487);
            this.tabPage3.TabIndex = 2;
            this.tabPage3.Text = "อาการเบื้องต้น";
            this.tabPage3.UseVisualStyleBackColor = true;
            this.groupBox4.Controls.Add(this._symptomdetail);
            this.groupBox4.Dock = DockStyle.Top;
            this.groupBox4.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.groupBox4.ForeColor = Color.Black;
            this.groupBox4.Location = new Point(7, 7);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Padding = new Padding(8, 15, 8, 8);
            this.groupBox4.Size = new Size(1174, 356);
            this.groupBox4.TabIndex = 38;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "รายละเอียดอาการ";
            this._symptomdetail.BackColor = Color.WhiteSmoke;
            this._symptomdetail.BorderStyle = BorderStyle.FixedSingle;
            this._symptomdetail.Dock = DockStyle.Fill;
            this._symptomdetail.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._symptomdetail.Location = new Point(8, 31);
            this._symptomdetail.Multiline = true;
            this._symptomdetail.Name = "_symptomdetail";
            this._symptomdetail.ReadOnly = true;
            this._symptomdetail.Size = new Size(1158, 317);
            this._symptomdetail.TabIndex = 3;
            this.tabPage4.Controls.Add(this.groupBox5);
            this.tabPage4.ImageKey = "23.png";
            this.tabPage4.Location = new Point(4, 31);
            this.tabPage4.Name = "tabPage4";
            this.tabPage4.Padding = new Padding(7);
            this.tabPage4.Size = new Size(1188, 487);
            this.tabPage4.TabIndex = 3;
            this.tabPage4.Text = "ข้อมูลการรักษา";
            this.tabPage4.UseVisualStyleBackColor = true;
            this.groupBox5.Controls.Add(this.pictureBox1);
            this.groupBox5.Controls.Add(this.buttonX3);
            this.groupBox5.Controls.Add(this._healthcare_desc);
            this.groupBox5.Dock = DockStyle.Top;
            this.groupBox5.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.groupBox5.ForeColor = Color.Black;
            this.groupBox5.Location = new Point(7, 7);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new Size(1174, 470);
            this.groupBox5.TabIndex = 39;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "รายละเอียดการรักษา";
            this._healthcare_desc.BackColor = Color.WhiteSmoke;
            this._healthcare_desc.BorderStyle = BorderStyle.FixedSingle;
            this._healthcare_desc.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this._healthcare_desc.Location = new Point(16, 33);
            this._healthcare_desc.Multiline = true;
            this._healthcare_desc.Name = "_healthcare_desc";
            this._healthcare_desc.Size = new Size(1057, 258);
            this._healthcare_desc.TabIndex = 3;
            this.tabPage5.Controls.Add(this.panel2);
            this.tabPage5.Controls.Add(this.panel1);
            this.tabPage5.ImageKey = "21.png";
            this.tabPage5.Location = new Point(4, 31);
            this.tabPage5.Name = "tabPage5";
            this.tabPage5.Padding = new Padding(7);
            this.tabPage5.Size = new Size(1188, 487);
            this.tabPage5.TabIndex = 4;
            this.tabPage5.Text = "การนัดหมาย";
            this.tabPage5.UseVisualStyleBackColor = true;
            this.panel2.Controls.Add(this.gridDataAppointment);
            this.panel2.Dock = DockStyle.Fill;
            this.panel2.Location = new Point(7, 81);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(1174, 399);
            this.panel2.TabIndex = 15;
            this.gridDataAppointment.AllowUserToAddRows = false;
            this.gridDataAppointment.BackgroundColor = Color.WhiteSmoke;
            this.gridDataAppointment.ColumnHeadersHeight = 32;
            this.gridDataAppointment.Columns.AddRange(new DataGridViewColumn[]
			{
				this.Column1,
				this.Column3,
				this.Column5,
				this.Column9,
				this.Column2,
				this.Column8,
				this.Column11,
				this.Column6
			});
            dataGridViewCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle.BackColor = SystemColors.Window;
            dataGridViewCellStyle.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            dataGridViewCellStyle.ForeColor = SystemColors.ControlText;
            dataGridViewCellStyle.SelectionBackColor = SystemColors.Highlight;
            dataGridViewCellStyle.SelectionForeColor = SystemColors.ControlText;
            dataGridViewCellStyle.WrapMode = DataGridViewTriState.False;
            this.gridDataAppointment.DefaultCellStyle = dataGridViewCellStyle;
            this.gridDataAppointment.Dock = DockStyle.Fill;
            this.gridDataAppointment.GridColor = Color.FromArgb(208, 215, 229);
            this.gridDataAppointment.Location = new Point(0, 0);
            this.gridDataAppointment.Name = "gridDataAppointment";
            this.gridDataAppointment.RowHeadersVisible = false;
            dataGridViewCellStyle2.BackColor = Color.White;
            this.gridDataAppointment.RowsDefaultCellStyle = dataGridViewCellStyle2;
            this.gridDataAppointment.RowTemplate.Height = 24;
            this.gridDataAppointment.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            this.gridDataAppointment.Size = new Size(1174, 399);
            this.gridDataAppointment.TabIndex = 3;
            this.gridDataAppointment.CellContentClick += new DataGridViewCellEventHandler(this.gridDataAppointment_CellContentClick);
            dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleCenter;
            this.Column1.DefaultCellStyle = dataGridViewCellStyle3;
            this.Column1.HeaderText = "ลำดับ";
            this.Column1.Name = "Column1";
            this.Column1.ReadOnly = true;
            this.Column1.Width = 60;
            this.Column3.HeaderText = "id";
            this.Column3.Name = "Column3";
            this.Column3.ReadOnly = true;
            this.Column3.Visible = false;
            this.Column5.HeaderText = "วันที่ออกใบนัด";
            this.Column5.Name = "Column5";
            this.Column5.ReadOnly = true;
            this.Column5.Width = 120;
            this.Column9.HeaderText = "วันที่นัดตรวจ";
            this.Column9.Name = "Column9";
            this.Column9.ReadOnly = true;
            this.Column9.Width = 180;
            this.Column2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft;
            this.Column2.DefaultCellStyle = dataGridViewCellStyle4;
            this.Column2.HeaderText = "รายละเอียด";
            this.Column2.Name = "Column2";
            this.Column2.ReadOnly = true;
            this.Column8.HeaderText = "แก้ไข";
            this.Column8.Name = "Column8";
            this.Column8.Text = "แก้ไขข้อมูล";
            this.Column8.UseColumnTextForButtonValue = true;
            this.Column11.HeaderText = "พิมพ์";
            this.Column11.Name = "Column11";
            this.Column11.ReadOnly = true;
            this.Column11.Text = "พิมพ์";
            this.Column11.UseColumnTextForButtonValue = true;
            this.Column6.HeaderText = "ลบ";
            this.Column6.Name = "Column6";
            this.Column6.Text = "ลบ";
            this.Column6.UseColumnTextForButtonValue = true;
            this.Column6.Width = 70;
            this.panel1.Controls.Add(this.panel3);
            this.panel1.Dock = DockStyle.Top;
            this.panel1.Location = new Point(7, 7);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(1174, 74);
            this.panel1.TabIndex = 14;
            this.panel3.Controls.Add(this.buttonX1);
            this.panel3.Dock = DockStyle.Right;
            this.panel3.Location = new Point(1032, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new Size(142, 74);
            this.panel3.TabIndex = 14;
            this.tabPage6.Controls.Add(this.panel5);
            this.tabPage6.Controls.Add(this.panel6);
            this.tabPage6.Controls.Add(this.panel4);
            this.tabPage6.ImageKey = "22.png";
            this.tabPage6.Location = new Point(4, 31);
            this.tabPage6.Name = "tabPage6";
            this.tabPage6.Padding = new Padding(7);
            this.tabPage6.Size = new Size(1188, 487);
            this.tabPage6.TabIndex = 5;
            this.tabPage6.Text = "ค่าบริการ และ เวชภัณฑ์";
            this.tabPage6.UseVisualStyleBackColor = true;
            this.panel5.Controls.Add(this.gridSale);
            this.panel5.Dock = DockStyle.Fill;
            this.panel5.Location = new Point(7, 112);
            this.panel5.Name = "panel5";
            this.panel5.Size = new Size(1174, 309);
            this.panel5.TabIndex = 3;
            this.gridSale.AllowUserToAddRows = false;
            this.gridSale.BackgroundColor = Color.WhiteSmoke;
            this.gridSale.ColumnHeadersHeight = 32;
            this.gridSale.Columns.AddRange(new DataGridViewColumn[]
			{
				this.dataGridViewTextBoxColumn1,
				this.dataGridViewTextBoxColumn2,
				this.dataGridViewTextBoxColumn3,
				this.dataGridViewTextBoxColumn4,
				this.Column7,
				this.Column4,
				this.Column10,
				this.Column12,
				this.dataGridViewButtonXColumn2
			});
            dataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle5.BackColor = SystemColors.Window;
            dataGridViewCellStyle5.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            dataGridViewCellStyle5.ForeColor = SystemColors.ControlText;
            dataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight;
            dataGridViewCellStyle5.SelectionForeColor = SystemColors.ControlText;
            dataGridViewCellStyle5.WrapMode = DataGridViewTriState.False;
            this.gridSale.DefaultCellStyle = dataGridViewCellStyle5;
            this.gridSale.Dock = DockStyle.Fill;
            this.gridSale.GridColor = Color.FromArgb(208, 215, 229);
            this.gridSale.Location = new Point(0, 0);
            this.gridSale.Name = "gridSale";
            this.gridSale.RowHeadersVisible = false;
            dataGridViewCellStyle6.BackColor = Color.White;
            this.gridSale.RowsDefaultCellStyle = dataGridViewCellStyle6;
            this.gridSale.RowTemplate.Height = 24;
            this.gridSale.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            this.gridSale.Size = new Size(1174, 309);
            this.gridSale.TabIndex = 4;
            this.gridSale.CellContentClick += new DataGridViewCellEventHandler(this.gridSale_CellContentClick);
            this.panel6.Controls.Add(this.panel8);
            this.panel6.Controls.Add(this.label15);
            this.panel6.Controls.Add(this.lblTotalPrice);
            this.panel6.Controls.Add(this.label13);
            this.panel6.Dock = DockStyle.Bottom;
            this.panel6.Location = new Point(7, 421);
            this.panel6.Name = "panel6";
            this.panel6.Size = new Size(1174, 59);
            this.panel6.TabIndex = 2;
            this.panel8.Dock = DockStyle.Right;
            this.panel8.Location = new Point(986, 0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new Size(188, 59);
            this.panel8.TabIndex = 16;
            this.label15.Font = new Font("Tahoma", 15.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label15.ForeColor = Color.Black;
            this.label15.Location = new Point(257, 13);
            this.label15.Name = "label15";
            this.label15.Size = new Size(57, 25);
            this.label15.TabIndex = 2;
            this.label15.Text = "บาท";
            this.lblTotalPrice.BackColor = Color.Green;
            this.lblTotalPrice.Font = new Font("Tahoma", 15.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.lblTotalPrice.ForeColor = Color.WhiteSmoke;
            this.lblTotalPrice.Location = new Point(139, 10);
            this.lblTotalPrice.Name = "lblTotalPrice";
            this.lblTotalPrice.Size = new Size(112, 41);
            this.lblTotalPrice.TabIndex = 1;
            this.lblTotalPrice.Text = "0";
            this.lblTotalPrice.TextAlign = ContentAlignment.MiddleCenter;
            this.label13.AutoSize = true;
            this.label13.Font = new Font("Tahoma", 15.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.label13.ForeColor = Color.Black;
            this.label13.Location = new Point(23, 13);
            this.label13.Name = "label13";
            this.label13.Size = new Size(112, 25);
            this.label13.TabIndex = 0;
            this.label13.Text = "ยอดชำระ : ";
            this.panel4.Controls.Add(this.groupBox7);
            this.panel4.Controls.Add(this.groupBox6);
            this.panel4.Controls.Add(this.panel7);
            this.panel4.Dock = DockStyle.Top;
            this.panel4.Location = new Point(7, 7);
            this.panel4.Name = "panel4";
            this.panel4.Size = new Size(1174, 105);
            this.panel4.TabIndex = 0;
            this.groupBox7.Controls.Add(this._serviceChagre);
            this.groupBox7.Controls.Add(this.chServiceCharge);
            this.groupBox7.Location = new Point(424, 6);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new Size(479, 87);
            this.groupBox7.TabIndex = 17;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "ค่าธรรมเนียมรักษา";
            this._serviceChagre.Enabled = false;
            this._serviceChagre.Location = new Point(21, 48);
            this._serviceChagre.Maximum = new decimal(new int[]
			{
				1000000,
				0,
				0,
				0
			});
            this._serviceChagre.Minimum = new decimal(new int[]
			{
				1,
				0,
				0,
				0
			});
            this._serviceChagre.Name = "_serviceChagre";
            this._serviceChagre.Size = new Size(135, 23);
            this._serviceChagre.TabIndex = 17;
            this._serviceChagre.TextAlign = HorizontalAlignment.Center;
            this._serviceChagre.Value = new decimal(new int[]
			{
				1,
				0,
				0,
				0
			});
            this._serviceChagre.ValueChanged += new EventHandler(this._serviceChagre_ValueChanged);
            this.chServiceCharge.AutoSize = true;
            this.chServiceCharge.Location = new Point(21, 22);
            this.chServiceCharge.Name = "chServiceCharge";
            this.chServiceCharge.Size = new Size(71, 20);
            this.chServiceCharge.TabIndex = 17;
            this.chServiceCharge.Text = "ค่ารักษา";
            this.chServiceCharge.UseVisualStyleBackColor = true;
            this.chServiceCharge.CheckedChanged += new EventHandler(this.chServiceCharge_CheckedChanged);
            this.groupBox6.Controls.Add(this.checkBoxNumDays);
            this.groupBox6.Controls.Add(this.lbldays);
            this.groupBox6.Controls.Add(this.label14);
            this.groupBox6.Controls.Add(this.dateTimePicker1);
            this.groupBox6.Location = new Point(12, 6);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new Size(406, 87);
            this.groupBox6.TabIndex = 16;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "ค่าพักค้างคืน";
            this.checkBoxNumDays.AutoSize = true;
            this.checkBoxNumDays.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.checkBoxNumDays.Location = new Point(16, 51);
            this.checkBoxNumDays.Name = "checkBoxNumDays";
            this.checkBoxNumDays.Size = new Size(85, 20);
            this.checkBoxNumDays.TabIndex = 23;
            this.checkBoxNumDays.Text = "ตั้งแต่วันที่";
            this.checkBoxNumDays.UseVisualStyleBackColor = true;
            this.checkBoxNumDays.CheckedChanged += new EventHandler(this.checkBoxNumDays_CheckedChanged);
            this.lbldays.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.lbldays.Location = new Point(224, 49);
            this.lbldays.Name = "lbldays";
            this.lbldays.Size = new Size(167, 23);
            this.lbldays.TabIndex = 22;
            this.lbldays.Text = "       ";
            this.lbldays.TextAlign = ContentAlignment.MiddleLeft;
            this.label14.AutoSize = true;
            this.label14.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.label14.Location = new Point(18, 21);
            this.label14.Name = "label14";
            this.label14.Size = new Size(188, 16);
            this.label14.TabIndex = 20;
            this.label14.Text = "ค้างคืน / อัตรา 300 บาทต่อคืน";
            this.dateTimePicker1.Enabled = false;
            this.dateTimePicker1.Format = DateTimePickerFormat.Short;
            this.dateTimePicker1.Location = new Point(102, 49);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new Size(116, 23);
            this.dateTimePicker1.TabIndex = 19;
            this.dateTimePicker1.ValueChanged += new EventHandler(this.dateTimePicker1_ValueChanged);
            this.panel7.Controls.Add(this.buttonX2);
            this.panel7.Dock = DockStyle.Right;
            this.panel7.Location = new Point(923, 0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new Size(251, 105);
            this.panel7.TabIndex = 15;
            this.buttonX2.AccessibleRole = AccessibleRole.PushButton;
            this.buttonX2.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonX2.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.buttonX2.Location = new Point(40, 47);
            this.buttonX2.Name = "buttonX2";
            this.buttonX2.Size = new Size(185, 30);
            this.buttonX2.Style = eDotNetBarStyle.Office2003;
            this.buttonX2.TabIndex = 14;
            this.buttonX2.Text = "เลือกเวชภัณฑ์จากรายการ";
            this.buttonX2.Click += new EventHandler(this.buttonX2_Click);
            this.imageList1.ImageStream = (ImageListStreamer)resources.GetObject("imageList1.ImageStream");
            this.imageList1.TransparentColor = Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "11.png");
            this.imageList1.Images.SetKeyName(1, "21.png");
            this.imageList1.Images.SetKeyName(2, "22.png");
            this.imageList1.Images.SetKeyName(3, "23.png");
            this.imageList1.Images.SetKeyName(4, "24.png");
            this.imageList1.Images.SetKeyName(5, "25.png");
            this.imageList1.Images.SetKeyName(6, "26.png");
            this.panel9.Controls.Add(this.rdoStatus2);
            this.panel9.Controls.Add(this.rdoStatus1);
            this.panel9.Controls.Add(this.buttonX4);
            this.panel9.Controls.Add(this._num_day);
            this.panel9.Controls.Add(this.chNumDay);
            this.panel9.Dock = DockStyle.Top;
            this.panel9.Location = new Point(12, 12);
            this.panel9.Name = "panel9";
            this.panel9.Size = new Size(1196, 62);
            this.panel9.TabIndex = 1;
            this.rdoStatus2.AutoSize = true;
            this.rdoStatus2.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.rdoStatus2.ForeColor = Color.SeaGreen;
            this.rdoStatus2.Location = new Point(137, 21);
            this.rdoStatus2.Name = "rdoStatus2";
            this.rdoStatus2.Size = new Size(134, 20);
            this.rdoStatus2.TabIndex = 15;
            this.rdoStatus2.Text = "รักษาเรียบร้อยแล้ว";
            this.rdoStatus2.UseVisualStyleBackColor = true;
            this.rdoStatus1.AutoSize = true;
            this.rdoStatus1.Checked = true;
            this.rdoStatus1.Font = new Font("Tahoma", 9.75f, FontStyle.Bold, GraphicsUnit.Point, 222);
            this.rdoStatus1.Location = new Point(11, 21);
            this.rdoStatus1.Name = "rdoStatus1";
            this.rdoStatus1.Size = new Size(124, 20);
            this.rdoStatus1.TabIndex = 14;
            this.rdoStatus1.TabStop = true;
            this.rdoStatus1.Text = "ระหว่างการรักษา";
            this.rdoStatus1.UseVisualStyleBackColor = true;
            this.buttonX4.AccessibleRole = AccessibleRole.PushButton;
            this.buttonX4.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonX4.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.buttonX4.Location = new Point(289, 15);
            this.buttonX4.Name = "buttonX4";
            this.buttonX4.Size = new Size(109, 30);
            this.buttonX4.Style = eDotNetBarStyle.Office2003;
            this.buttonX4.TabIndex = 13;
            this.buttonX4.Text = "บันทึกข้อมูล";
            this.buttonX4.Click += new EventHandler(this.buttonX4_Click_1);
            this._num_day.Enabled = false;
            this._num_day.Location = new Point(653, 15);
            this._num_day.Minimum = new decimal(new int[]
			{
				1,
				0,
				0,
				0
			});
            this._num_day.Name = "_num_day";
            this._num_day.Size = new Size(77, 23);
            this._num_day.TabIndex = 17;
            this._num_day.TextAlign = HorizontalAlignment.Center;
            this._num_day.Value = new decimal(new int[]
			{
				1,
				0,
				0,
				0
			});
            this._num_day.Visible = false;
            this._num_day.ValueChanged += new EventHandler(this._num_day_ValueChanged);
            this.chNumDay.AutoSize = true;
            this.chNumDay.Location = new Point(435, 15);
            this.chNumDay.Name = "chNumDay";
            this.chNumDay.Size = new Size(188, 20);
            this.chNumDay.TabIndex = 17;
            this.chNumDay.Text = "ค้างคืน / อัตรา 300 บาทต่อคืน";
            this.chNumDay.UseVisualStyleBackColor = true;
            this.chNumDay.Visible = false;
            this.chNumDay.CheckedChanged += new EventHandler(this.chNumDay_CheckedChanged);
            this.buttonX3.AccessibleRole = AccessibleRole.PushButton;
            this.buttonX3.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonX3.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.buttonX3.Location = new Point(288, 306);
            this.buttonX3.Name = "buttonX3";
            this.buttonX3.Size = new Size(131, 147);
            this.buttonX3.Style = eDotNetBarStyle.Office2003;
            this.buttonX3.TabIndex = 14;
            this.buttonX3.Text = "เลือกรูปภาพ";
            this.buttonX3.Click += new EventHandler(this.buttonX3_Click_2);
            this.openFileDialog1.FileName = "openFileDialog1";
            dataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleCenter;
            this.dataGridViewTextBoxColumn1.DefaultCellStyle = dataGridViewCellStyle7;
            this.dataGridViewTextBoxColumn1.HeaderText = "ลำดับ";
            this.dataGridViewTextBoxColumn1.Name = "dataGridViewTextBoxColumn1";
            this.dataGridViewTextBoxColumn1.ReadOnly = true;
            this.dataGridViewTextBoxColumn1.Width = 60;
            this.dataGridViewTextBoxColumn2.HeaderText = "id";
            this.dataGridViewTextBoxColumn2.Name = "dataGridViewTextBoxColumn2";
            this.dataGridViewTextBoxColumn2.ReadOnly = true;
            this.dataGridViewTextBoxColumn2.Visible = false;
            this.dataGridViewTextBoxColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            this.dataGridViewTextBoxColumn3.HeaderText = "รายการเวชภัณฑ์";
            this.dataGridViewTextBoxColumn3.Name = "dataGridViewTextBoxColumn3";
            this.dataGridViewTextBoxColumn3.ReadOnly = true;
            this.dataGridViewTextBoxColumn4.HeaderText = "ประเภท";
            this.dataGridViewTextBoxColumn4.Name = "dataGridViewTextBoxColumn4";
            this.dataGridViewTextBoxColumn4.ReadOnly = true;
            this.dataGridViewTextBoxColumn4.Width = 180;
            this.Column7.HeaderText = "ราคา";
            this.Column7.Name = "Column7";
            this.Column7.ReadOnly = true;
            this.Column4.HeaderText = "จำนวน";
            this.Column4.Name = "Column4";
            this.Column4.ReadOnly = true;
            this.Column4.Resizable = DataGridViewTriState.True;
            this.Column10.HeaderText = "ยอดรวม";
            this.Column10.Name = "Column10";
            this.Column10.ReadOnly = true;
            this.Column12.HeaderText = "แก้ไข";
            this.Column12.Name = "Column12";
            this.Column12.ReadOnly = true;
            this.Column12.Text = "แก้ไข";
            this.Column12.UseColumnTextForButtonValue = true;
            this.dataGridViewButtonXColumn2.HeaderText = "ลบ";
            this.dataGridViewButtonXColumn2.Name = "dataGridViewButtonXColumn2";
            this.dataGridViewButtonXColumn2.Style = eDotNetBarStyle.Office2003;
            this.dataGridViewButtonXColumn2.Text = "ลบ";
            this.dataGridViewButtonXColumn2.UseColumnTextForButtonValue = true;
            this.dataGridViewButtonXColumn2.Width = 70;
            this.pictureBox1.BackColor = Color.LightGray;
            this.pictureBox1.BorderStyle = BorderStyle.FixedSingle;
            this.pictureBox1.Location = new Point(16, 306);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new Size(261, 147);
            this.pictureBox1.TabIndex = 15;
            this.pictureBox1.TabStop = false;
            this.pictureBox1.Click += new EventHandler(this.pictureBox1_Click);
            this.buttonX1.AccessibleRole = AccessibleRole.PushButton;
            this.buttonX1.ColorTable = eButtonColor.MagentaWithBackground;
            this.buttonX1.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            this.buttonX1.Image = clinic.Properties.Resources._21;
            this.buttonX1.Location = new Point(14, 24);
            this.buttonX1.Name = "buttonX1";
            this.buttonX1.Size = new Size(125, 30);
            this.buttonX1.Style = eDotNetBarStyle.Office2003;
            this.buttonX1.TabIndex = 13;
            this.buttonX1.Text = "ออกใบนัด";
            this.buttonX1.Click += new EventHandler(this.buttonX1_Click);
            base.AutoScaleDimensions = new SizeF(7f, 16f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(1220, 608);
            base.Controls.Add(this.p1);
            base.Font = new Font("Tahoma", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 222);
            base.Margin = new Padding(3, 4, 3, 4);
            base.Name = "formInspecDescription";
            base.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "ข้อมูลการตรวจรักษา";
            base.Load += new EventHandler(this.formInspecDescription_Load);
            this.p1.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.tabControl1.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.tabPage2.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.tabPage3.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.tabPage4.ResumeLayout(false);
            this.groupBox5.ResumeLayout(false);
            this.groupBox5.PerformLayout();
            this.tabPage5.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((ISupportInitialize)this.gridDataAppointment).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.tabPage6.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((ISupportInitialize)this.gridSale).EndInit();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.groupBox7.ResumeLayout(false);
            this.groupBox7.PerformLayout();
            ((ISupportInitialize)this._serviceChagre).EndInit();
            this.groupBox6.ResumeLayout(false);
            this.groupBox6.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            ((ISupportInitialize)this._num_day).EndInit();
            ((ISupportInitialize)this.pictureBox1).EndInit();
            base.ResumeLayout(false);
        }
    }
}
