/*
 * xUnit tests that drive the clinic's WinForms forms against a live MySQL database. Rows are
 * seeded through DBHelper, Sale and Category, and each form is opened with Show so its buttons can
 * be clicked. Private designer fields are reached by name through F, and modal dialogs that the
 * clicks open are answered by Answering's timer. Results are then checked both on a freshly opened
 * form and by querying the tables. All tests share DBHelper's one static connection and
 * Application.OpenForms, so test parallelization is turned off for the assembly.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using clinic;
using clinic.forms.category;
using clinic.forms.inspect;
using clinic.forms.inspect.appointment;
using clinic.forms.product.dialog;
using clinic.forms.selling;
using clinic.models;
using clinic.reports.selling;
using Microsoft.Reporting.WinForms;
using MySql.Data.MySqlClient;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Vet.Tests
{
    public class VetTests
    {
        /// <summary>
        /// xUnit makes a new instance for every test, so the null check lets only the first test
        /// connect and set AccountLogin.AccountID; later tests reuse the static connection.
        /// </summary>
        public VetTests()
        {
            if (DBHelper.Connection == null)
            {
                new DBHelper("127.0.0.1", "clinic", "clinic", "clinic", "33307");
                Assert.True(DBHelper.connect());
                AccountLogin.AccountID = "1";
            }
        }

        /// <summary>
        /// Reads an instance field, public or not, declared on the object's runtime type. A
        /// misspelt name makes GetField return null, so the test fails with a
        /// NullReferenceException rather than a clear message.
        /// </summary>
        static T F<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(o);
        }

        // Runs body while a timer answers each modal dialog it opens; message boxes are closed.
        static void Answering(Action body, Action<Form> answer = null)
        {
            // A dialog that has been answered but not yet closed is still modal and visible on the
            // next tick; the seen set keeps it from being answered twice.
            var seen = new HashSet<Form>();
            using (var timer = new Timer { Interval = 50 })
            {
                // The WinForms timer ticks on this thread's message loop, which a modal dialog's
                // ShowDialog keeps pumping. That is how a dialog opened inside body gets answered
                // while the click that opened it is still running.
                timer.Tick += (s, e) =>
                {
                    // ToList takes a copy first, because closing a form changes
                    // Application.OpenForms during the loop.
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible && seen.Add(f)).ToList())
                    {
                        // Forms whose type is named MessageBoxForm are always closed and never
                        // passed to answer. Without an answer callback every dialog is closed,
                        // which ends its ShowDialog with DialogResult.Cancel.
                        if (answer != null && !(f.GetType().Name == "MessageBoxForm")) answer(f); else f.Close();
                    }
                };
                timer.Start();
                // The timer is disposed as soon as body returns, so a dialog opened after that is
                // not answered and would block the test.
                body();
            }
        }

        /// <summary>
        /// Takes the next free code from Symptom.get_code and inserts a symptom row under it, dated
        /// today, for a test to work on.
        /// </summary>
        static string NewVisit()
        {
            string code = Symptom.get_code();
            DBHelper.exec("insert into symptom values(@code, 1, 1, 1, curdate(), 'ไอ', 10)", new MySqlParameter("@code", code));
            return code;
        }

        /// <summary>
        /// A whitespace-only title must be refused: the form stays open and the stored name is
        /// unchanged. That click runs under Answering so its message is closed. The second click
        /// runs outside Answering, so saving a real name must close the form (disposing it) without
        /// showing any dialog, or the test would hang.
        /// </summary>
        static void EditName(Form form, Func<object> stored, string before)
        {
            form.Show();
            var title = F<TextBox>(form, "_txttitle");
            Assert.Equal(before, title.Text);
            title.Text = "  ";
            Answering(() => F<Button>(form, "buttonX3").PerformClick());
            Assert.False(form.IsDisposed);
            Assert.Equal(before, stored());
            title.Text = before + " ใหม่";
            F<Button>(form, "buttonX3").PerformClick();
            Assert.True(form.IsDisposed);
            Assert.Equal(before + " ใหม่", stored());
        }

        [Fact]
        public void PetCategoryFormSavesTheNameAndRefusesAnEmptyOne()
        {
            Category.add("นก");
            // Read right after Category.add, so it is the id of the category just added.
            string id = DBHelper.insert_id().ToString();
            EditName(new formCategoryMange(id), () => Category.get_id(id)["category_name"], "นก");
        }

        [Fact]
        public void ProductTypeFormSavesTheNameAndRefusesAnEmptyOne()
        {
            Category.addProductType("ยาหยอดตา");
            string id = DBHelper.insert_id().ToString();
            EditName(new formEditCate(id), () => Category.get_id_type(id)["product_type_name"], "ยาหยอดตา");
        }

        [Fact]
        public void TreatmentRecordSavesNotesAppointmentSuppliesOvernightAndFeeAndReloadsThem()
        {
            string code = Symptom.get_code();
            DBHelper.exec("insert into symptom values(@code, 1, 1, 1, curdate(), 'ไอ', 10)", new MySqlParameter("@code", code));
            var form = new formInspecDescription(code);
            form.Show();
            // Each tab is selected before its button is clicked, because Button.PerformClick does
            // nothing unless the button can be selected, and controls on a hidden tab cannot.
            Answering(() =>
            {
                F<TabControl>(form, "tabControl1").SelectedTab = F<TabPage>(form, "tabPage5");
                F<Button>(form, "buttonX1").PerformClick();
                F<TabControl>(form, "tabControl1").SelectedTab = F<TabPage>(form, "tabPage6");
                F<Button>(form, "buttonX2").PerformClick();
            }, d =>
            {
                // The appointment dialog is filled in and saved by its own button. A quantity
                // dialog gets 2 and the product dialog gets its first row selected. Any dialog
                // except the appointment one is then accepted by setting DialogResult to OK, which
                // closes it.
                if (d is AppointmentCreateDialog)
                {
                    F<TextBox>(d, "_appointment_desc").Text = "ฉีดวัคซีน";
                    F<Button>(d, "buttonSave").PerformClick();
                }
                else
                {
                    if (d is dialogQty) ((dialogQty)d).amount_v.Value = 2;
                    if (d is ProductDialog) F<DataGridView>(d, "gridProduct").CurrentCell = F<DataGridView>(d, "gridProduct").Rows[0].Cells[0];
                    d.DialogResult = DialogResult.OK;
                }
            });
            F<TextBox>(form, "_healthcare_desc").Text = "ให้ยาถ่ายพยาธิ";
            F<RadioButton>(form, "rdoStatus2").Checked = true;
            F<CheckBox>(form, "checkBoxNumDays").Checked = true;
            F<CheckBox>(form, "chServiceCharge").Checked = true;
            F<NumericUpDown>(form, "_serviceChagre").Value = 150;
            // The save runs under Answering because it may show a confirmation message.
            Answering(() => F<Button>(form, "buttonX4").PerformClick());
            form.Close();

            // A new form opened on the same code can only show these values if the save reached
            // the database.
            form = new formInspecDescription(code);
            form.Show();
            Assert.Equal("ให้ยาถ่ายพยาธิ", F<TextBox>(form, "_healthcare_desc").Text);
            Assert.True(F<RadioButton>(form, "rdoStatus2").Checked);
            Assert.Equal("ฉีดวัคซีน", F<DataGridView>(form, "gridDataAppointment").Rows[0].Cells[4].Value);
            DataGridViewRow line = F<DataGridView>(form, "gridSale").Rows.Cast<DataGridViewRow>().Single();
            // Cells 1, 2, 5 and 6 of the single supply line hold the product id, name, quantity 2
            // and line total 240.00.
            Assert.Equal(new object[] { "1", "ยาถ่ายพยาธิ", "2", "240.00" }, new[] { 1, 2, 5, 6 }.Select(i => line.Cells[i].Value));
            Assert.True(F<CheckBox>(form, "checkBoxNumDays").Checked);
            Assert.Equal(150m, F<NumericUpDown>(form, "_serviceChagre").Value);
            DBHelper.query("select num_days, service_charge from overnight where symptom_code=@code", new MySqlParameter("@code", code));
            Assert.Equal(new object[] { 1, 300m }, DBHelper.getResult().Rows.Cast<DataRow>().Single().ItemArray);
            Assert.Equal(240m, Sale.get_sale_by_code(code).Rows[0]["totalprice"]);
            form.Close();
        }

        [Fact]
        public void OvernightNightCountLeavesOutTheTimeOfDayOfTheStartDate()
        {
            // Works on visit code S0000001, which must already exist in the database.
            var form = new formInspecDescription("S0000001");
            form.Show();
            F<CheckBox>(form, "checkBoxNumDays").Checked = true;
            F<DateTimePicker>(form, "dateTimePicker1").Value = DateTime.Today.AddDays(-3);
            // A start date three days back counts 4 nights. Moving the start to 23:59 of that same
            // day still gives 4, so only the date part counts.
            Assert.Equal("4  คืน ", F<Label>(form, "lbldays").Text);
            F<DateTimePicker>(form, "dateTimePicker1").Value = DateTime.Today.AddDays(-3).AddHours(23).AddMinutes(59);
            Assert.Equal("4  คืน ", F<Label>(form, "lbldays").Text);
            form.Close();
        }

        [Fact]
        public void SellingReportShowsTheSaleLinesOfATypeWithinTheDates()
        {
            string inRange = Sale.get_sale_code();
            Sale.create_sale(inRange, "1", 0, "");
            Sale.create_sale_items(inRange, "1", "1", "120", "120");
            Sale.create_sale_items(inRange, "2", "1", "350", "350");
            string earlier = Sale.get_sale_code();
            Sale.create_sale(earlier, "", 0, "");
            Sale.create_sale_items(earlier, "1", "3", "120", "360");
            // Moving the second sale 40 days back puts it outside the 7-day range chosen below.
            DBHelper.exec("update sale set sale_date = curdate() - interval 40 day where sale_id=@id", new MySqlParameter("@id", earlier));

            var form = new formReportSelling();
            form.Show();
            F<CheckBox>(form, "chDate").Checked = true;
            F<DateTimePicker>(form, "_datestart").Value = DateTime.Today.AddDays(-7);
            F<ComboBox>(form, "_typeproduct").SelectedValue = 1;
            F<Button>(form, "buttonX2").PerformClick();
            // Reads the table the form handed to the stub viewer, that is the report's input
            // rather than anything drawn.
            DataRow[] rows = F<ReportViewer>(form, "reportViewer1").LocalReport.DataSources[0].Value.Rows.Cast<DataRow>().ToArray();
            // Assert.Single lets only one row of the in-range sale through, so the type filter
            // must leave out its product 2 line.
            Assert.Single(rows, r => (string)r["sale_id"] == inRange);
            Assert.DoesNotContain(rows, r => (string)r["sale_id"] == earlier);
            Assert.All(rows, r => Assert.Equal(1, r["product_type_id"]));
            form.Close();
        }

        [Fact]
        public void BillsAndAccountsAreFoundByFullName()
        {
            string sale = Sale.get_sale_code();
            Sale.create_sale(sale, "1", 0, "");
            // Customer and employee are each searched by first and last name joined by a space.
            Assert.Contains(Bill.search_bill_list(cus: "สมหญิง รักสัตว์").Rows.Cast<DataRow>(), r => (string)r["sale_id"] == sale);
            Assert.NotEmpty(Employee.get_accounts("สมชาย ใจดี").Rows);
        }

        [Fact]
        public void DischargedStayKeepsItsNightsAndEndDateWhenSavedAgain()
        {
            string code = NewVisit();
            // Seeds a finished stay (healthcare_status 'T') of 3 nights and a 900 fee, ending 7
            // days ago. Saving the form again must keep all three values rather than recount them
            // from today.
            DBHelper.exec("insert into healthcare(employee_id, healthcare_desc, symptom_code, service_charge, healthcare_status) values(1, 'ให้น้ำเกลือ', @code, 0, 'T');" +
                "insert into overnight(symptom_code, num_days, service_charge, startdate, enddate) values(@code, 3, 900, curdate() - interval 9 day, curdate() - interval 7 day)", new MySqlParameter("@code", code));
            var form = new formInspecDescription(code);
            form.Show();
            Answering(() => F<Button>(form, "buttonX4").PerformClick());
            form.Close();
            DBHelper.query("select num_days, service_charge, enddate from overnight where symptom_code=@code", new MySqlParameter("@code", code));
            Assert.Equal(new object[] { 3, 900m, DateTime.Today.AddDays(-7) }, DBHelper.getResult().Rows.Cast<DataRow>().Single().ItemArray);
        }

        [Fact]
        public void SavingEmptiedSuppliesAndAnUntickedFeeDropsTheOldLinesAndFee()
        {
            string code = NewVisit(), sale = Sale.get_sale_code();
            Sale.create_sale(sale, "1", 120, code);
            Sale.create_sale_items(sale, "1", "1", "120", "120");
            Sale.add_service_charge(code, sale, "150");
            var form = new formInspecDescription(code);
            form.Show();
            F<DataGridView>(form, "gridSale").Rows.Clear();
            F<CheckBox>(form, "chServiceCharge").Checked = false;
            Answering(() => F<Button>(form, "buttonX4").PerformClick());
            form.Close();
            // Both counts are added into one number. MySQL returns a count as BIGINT, hence the
            // comparison with 0L.
            DBHelper.query("select (select count(*) from sale_detail where sale_id=@sale) + (select count(*) from servicecharge where symptom_code=@code)",
                new MySqlParameter("@sale", sale), new MySqlParameter("@code", code));
            Assert.Equal(0L, DBHelper.getResult().Rows[0][0]);
        }

        [Fact]
        public void PhotosOfTwoVisitsWithTheSameFileNameStayApart()
        {
            // Each visit uploads a file named pet.jpg from its own folder, with the visit code as
            // its content. Each stored photo name must then lead, under photos, to the file
            // holding its own code, so the two names cannot be the same.
            Directory.CreateDirectory("photos");
            string[] codes = { NewVisit(), NewVisit() };
            foreach (string code in codes)
            {
                string file = Path.Combine(Directory.CreateDirectory(code).FullName, "pet.jpg");
                File.WriteAllText(file, code);
                var form = new formInspecDescription(code);
                form.Show();
                F<OpenFileDialog>(form, "openFileDialog1").FileName = file;
                F<TabControl>(form, "tabControl1").SelectedTab = F<TabPage>(form, "tabPage4");
                Answering(() => F<Button>(form, "buttonX3").PerformClick(), d => d.AcceptButton.PerformClick());
                form.Close();
            }
            Assert.All(codes, code => Assert.Equal(code, File.ReadAllText("photos/" + Healthcare.get_healthcare(code)["photo"])));
        }
    }
}
