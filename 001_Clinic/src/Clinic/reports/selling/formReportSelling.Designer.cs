namespace clinic.reports.selling
{
    partial class formReportSelling
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox _pname;
        private DevComponents.DotNetBar.ButtonX buttonX2;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewer1;
        private System.Windows.Forms.CheckBox chDate;
        private System.Windows.Forms.DateTimePicker _datestart;
        private System.Windows.Forms.DateTimePicker _dateend;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox _typeproduct;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this._dateend = new System.Windows.Forms.DateTimePicker();
            this.chDate = new System.Windows.Forms.CheckBox();
            this._datestart = new System.Windows.Forms.DateTimePicker();
            this.label2 = new System.Windows.Forms.Label();
            this._pname = new System.Windows.Forms.TextBox();
            this.buttonX2 = new DevComponents.DotNetBar.ButtonX();
            this.reportViewer1 = new Microsoft.Reporting.WinForms.ReportViewer();
            this.label3 = new System.Windows.Forms.Label();
            this._typeproduct = new System.Windows.Forms.ComboBox();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this._typeproduct);
            this.groupBox1.Controls.Add(this._dateend);
            this.groupBox1.Controls.Add(this.chDate);
            this.groupBox1.Controls.Add(this._datestart);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this._pname);
            this.groupBox1.Controls.Add(this.buttonX2);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBox1.Location = new System.Drawing.Point(8, 8);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(969, 105);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "ค้นหาข้อมูล";
            // 
            // _dateend
            // 
            this._dateend.Enabled = false;
            this._dateend.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this._dateend.Location = new System.Drawing.Point(574, 62);
            this._dateend.Name = "_dateend";
            this._dateend.Size = new System.Drawing.Size(148, 23);
            this._dateend.TabIndex = 54;
            // 
            // chDate
            // 
            this.chDate.AutoSize = true;
            this.chDate.Location = new System.Drawing.Point(411, 35);
            this.chDate.Name = "chDate";
            this.chDate.Size = new System.Drawing.Size(122, 20);
            this.chDate.TabIndex = 53;
            this.chDate.Text = "ค้นหาตามช่วงวันที่";
            this.chDate.UseVisualStyleBackColor = true;
            this.chDate.CheckedChanged += new System.EventHandler(this.chDate_CheckedChanged);
            // 
            // _datestart
            // 
            this._datestart.Enabled = false;
            this._datestart.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this._datestart.Location = new System.Drawing.Point(411, 62);
            this._datestart.Name = "_datestart";
            this._datestart.Size = new System.Drawing.Size(148, 23);
            this._datestart.TabIndex = 52;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(222)));
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.Location = new System.Drawing.Point(16, 31);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(120, 23);
            this.label2.TabIndex = 51;
            this.label2.Text = "ชื่อสินค้าเวชภัณฑ์";
            // 
            // _pname
            // 
            this._pname.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(222)));
            this._pname.ForeColor = System.Drawing.Color.Brown;
            this._pname.Location = new System.Drawing.Point(19, 56);
            this._pname.Multiline = true;
            this._pname.Name = "_pname";
            this._pname.Size = new System.Drawing.Size(212, 31);
            this._pname.TabIndex = 50;
            // 
            // buttonX2
            // 
            this.buttonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground;
            this.buttonX2.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(222)));
            this.buttonX2.Location = new System.Drawing.Point(814, 54);
            this.buttonX2.Name = "buttonX2";
            this.buttonX2.Size = new System.Drawing.Size(116, 30);
            this.buttonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.buttonX2.TabIndex = 49;
            this.buttonX2.Text = "ค้นหา";
            this.buttonX2.Click += new System.EventHandler(this.buttonX2_Click);
            // 
            // reportViewer1
            // 
            this.reportViewer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.reportViewer1.LocalReport.ReportEmbeddedResource = "clinic.reports.selling.selling_report.rdlc";
            this.reportViewer1.Location = new System.Drawing.Point(8, 113);
            this.reportViewer1.Name = "reportViewer1";
            this.reportViewer1.Size = new System.Drawing.Size(969, 341);
            this.reportViewer1.TabIndex = 3;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(222)));
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.Location = new System.Drawing.Point(250, 37);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(95, 23);
            this.label3.TabIndex = 56;
            this.label3.Text = "ประเภท";
            // 
            // _typeproduct
            // 
            this._typeproduct.FormattingEnabled = true;
            this._typeproduct.Location = new System.Drawing.Point(250, 63);
            this._typeproduct.Name = "_typeproduct";
            this._typeproduct.Size = new System.Drawing.Size(139, 24);
            this._typeproduct.TabIndex = 55;
            // 
            // formReportSelling
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(985, 462);
            this.Controls.Add(this.reportViewer1);
            this.Controls.Add(this.groupBox1);
            this.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(222)));
            this.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.Name = "formReportSelling";
            this.Padding = new System.Windows.Forms.Padding(8);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "รายงานการขายสินค้า";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.formReportSelling_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
