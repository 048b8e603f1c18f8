Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C_Reservation
    Inherits Form_Save

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Code_Customer = New Clinic.UC_SH()
        Me.Code_Consultant = New Clinic.UC_SH()
        Me.Start_Time = New Clinic.UC_Date_Time()
        Me.Code_SL_Type = New Clinic.UC_SubChild()
        Me.TotalPrice = New ERP.Tools.UC_TextBox()
        Me.ColleagueDiscount = New ERP.Tools.UC_TextBox()
        Me.PriceDiscount = New ERP.Tools.UC_TextBox()
        Me.ConsultantDiscount = New ERP.Tools.UC_TextBox()
        Me.PaymentCash = New ERP.Tools.UC_TextBox()
        Me.PaymentPOS = New ERP.Tools.UC_TextBox()
        Me.PaymentOnline = New ERP.Tools.UC_TextBox()
        Me.Remaining = New ERP.Tools.UC_TextBox()
        Me.Description = New ERP.Tools.UC_TextBox()
        Me.Code_Branch = New Clinic.UC_Branch()
        Me.Status = New Clinic.Checkbox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(691, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(537, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Code_Branch)
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 443)
        Me.GroupBox1.Size = New System.Drawing.Size(835, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Branch, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 425)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = My.MySettings.Default.Form_BackColor
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Form_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 383)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "نوبت مشاوره"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_Customer)
        Me.GroupBox2.Controls.Add(Me.Code_Consultant)
        Me.GroupBox2.Controls.Add(Me.Start_Time)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Type)
        Me.GroupBox2.Controls.Add(Me.TotalPrice)
        Me.GroupBox2.Controls.Add(Me.ColleagueDiscount)
        Me.GroupBox2.Controls.Add(Me.PriceDiscount)
        Me.GroupBox2.Controls.Add(Me.ConsultantDiscount)
        Me.GroupBox2.Controls.Add(Me.PaymentCash)
        Me.GroupBox2.Controls.Add(Me.PaymentPOS)
        Me.GroupBox2.Controls.Add(Me.PaymentOnline)
        Me.GroupBox2.Controls.Add(Me.Remaining)
        Me.GroupBox2.Controls.Add(Me.Description)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 372)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_Customer
        '
        Me.Code_Customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Customer.Caption = "مراجع:"
        Me.Code_Customer.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Customer.IS_Validate = True
        Me.Code_Customer.Label_Size = 120
        Me.Code_Customer.Location = New System.Drawing.Point(413, 35)
        Me.Code_Customer.Name = "Code_Customer"
        Me.Code_Customer.Size = New System.Drawing.Size(400, 36)
        Me.Code_Customer.TabIndex = 0
        Me.Code_Customer.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.C_Customer
        Me.Code_Customer.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.Code_Customer.Text_Size = 270
        Me.Code_Customer.Validate_Visible = True
        Me.Code_Customer.Value = 0.0R
        '
        'Code_Consultant
        '
        Me.Code_Consultant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Consultant.Caption = "مشاور:"
        Me.Code_Consultant.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Consultant.IS_Validate = True
        Me.Code_Consultant.Label_Size = 120
        Me.Code_Consultant.Location = New System.Drawing.Point(6, 35)
        Me.Code_Consultant.Name = "Code_Consultant"
        Me.Code_Consultant.Size = New System.Drawing.Size(400, 36)
        Me.Code_Consultant.TabIndex = 1
        Me.Code_Consultant.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.C_Consultant
        Me.Code_Consultant.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.Code_Consultant.Text_Size = 270
        Me.Code_Consultant.Validate_Visible = True
        Me.Code_Consultant.Value = 0.0R
        '
        'Start_Time
        '
        Me.Start_Time.BackColor = System.Drawing.SystemColors.Window
        Me.Start_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Start_Time.Caption = "زمان نوبت:"
        Me.Start_Time.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Start_Time.Label_Size = 120
        Me.Start_Time.Location = New System.Drawing.Point(413, 77)
        Me.Start_Time.Miladi_Value = New Date(CType(0, Long))
        Me.Start_Time.Name = "Start_Time"
        Me.Start_Time.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Start_Time.Size = New System.Drawing.Size(400, 36)
        Me.Start_Time.TabIndex = 2
        Me.Start_Time.Text_Size = 270
        Me.Start_Time.Value = "/00/00-0:0"
        '
        'Code_SL_Type
        '
        Me.Code_SL_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SL_Type.Caption = "نوع درخواست:"
        Me.Code_SL_Type.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Type
        Me.Code_SL_Type.Code = 0.0R
        Me.Code_SL_Type.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SL_Type.IS_Validate = True
        Me.Code_SL_Type.Label_Size = 120
        Me.Code_SL_Type.Location = New System.Drawing.Point(6, 77)
        Me.Code_SL_Type.Name = "Code_SL_Type"
        Me.Code_SL_Type.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Type.TabIndex = 3
        Me.Code_SL_Type.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.Code_SL_Type.Text_Size = 270
        Me.Code_SL_Type.Value = 0.0R
        '
        'TotalPrice
        '
        Me.TotalPrice.BackColor = System.Drawing.Color.Empty
        Me.TotalPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotalPrice.Caption = "قابل پرداخت:"
        Me.TotalPrice.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TotalPrice.IS_Validate = True
        Me.TotalPrice.Label_Size = 120
        Me.TotalPrice.Location = New System.Drawing.Point(413, 119)
        Me.TotalPrice.Max_Len = 15
        Me.TotalPrice.Name = "TotalPrice"
        Me.TotalPrice.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.TotalPrice.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TotalPrice.Size = New System.Drawing.Size(400, 36)
        Me.TotalPrice.TabIndex = 4
        Me.TotalPrice.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.TotalPrice.Text_Size = 270
        Me.TotalPrice.Validate_Visible = True
        Me.TotalPrice.Value = "0"
        '
        'ColleagueDiscount
        '
        Me.ColleagueDiscount.BackColor = System.Drawing.Color.Empty
        Me.ColleagueDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColleagueDiscount.Caption = "تخفیف همکار:"
        Me.ColleagueDiscount.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ColleagueDiscount.Label_Size = 120
        Me.ColleagueDiscount.Location = New System.Drawing.Point(6, 119)
        Me.ColleagueDiscount.Max_Len = 15
        Me.ColleagueDiscount.Name = "ColleagueDiscount"
        Me.ColleagueDiscount.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.ColleagueDiscount.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ColleagueDiscount.Size = New System.Drawing.Size(400, 36)
        Me.ColleagueDiscount.TabIndex = 5
        Me.ColleagueDiscount.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.ColleagueDiscount.Text_Size = 270
        Me.ColleagueDiscount.Validate_Visible = False
        Me.ColleagueDiscount.Value = "0"
        '
        'PriceDiscount
        '
        Me.PriceDiscount.BackColor = System.Drawing.Color.Empty
        Me.PriceDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PriceDiscount.Caption = "تخفیف:"
        Me.PriceDiscount.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PriceDiscount.Label_Size = 120
        Me.PriceDiscount.Location = New System.Drawing.Point(413, 161)
        Me.PriceDiscount.Max_Len = 15
        Me.PriceDiscount.Name = "PriceDiscount"
        Me.PriceDiscount.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.PriceDiscount.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PriceDiscount.Size = New System.Drawing.Size(400, 36)
        Me.PriceDiscount.TabIndex = 6
        Me.PriceDiscount.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.PriceDiscount.Text_Size = 270
        Me.PriceDiscount.Validate_Visible = False
        Me.PriceDiscount.Value = "0"
        '
        'ConsultantDiscount
        '
        Me.ConsultantDiscount.BackColor = System.Drawing.Color.Empty
        Me.ConsultantDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConsultantDiscount.Caption = "تخفیف مشاور:"
        Me.ConsultantDiscount.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ConsultantDiscount.Label_Size = 120
        Me.ConsultantDiscount.Location = New System.Drawing.Point(6, 161)
        Me.ConsultantDiscount.Max_Len = 15
        Me.ConsultantDiscount.Name = "ConsultantDiscount"
        Me.ConsultantDiscount.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.ConsultantDiscount.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ConsultantDiscount.Size = New System.Drawing.Size(400, 36)
        Me.ConsultantDiscount.TabIndex = 7
        Me.ConsultantDiscount.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.ConsultantDiscount.Text_Size = 270
        Me.ConsultantDiscount.Validate_Visible = False
        Me.ConsultantDiscount.Value = "0"
        '
        'PaymentCash
        '
        Me.PaymentCash.BackColor = System.Drawing.Color.Empty
        Me.PaymentCash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentCash.Caption = "پرداخت نقد:"
        Me.PaymentCash.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentCash.Label_Size = 120
        Me.PaymentCash.Location = New System.Drawing.Point(413, 203)
        Me.PaymentCash.Max_Len = 15
        Me.PaymentCash.Name = "PaymentCash"
        Me.PaymentCash.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.PaymentCash.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentCash.Size = New System.Drawing.Size(400, 36)
        Me.PaymentCash.TabIndex = 8
        Me.PaymentCash.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.PaymentCash.Text_Size = 270
        Me.PaymentCash.Validate_Visible = False
        Me.PaymentCash.Value = "0"
        '
        'PaymentPOS
        '
        Me.PaymentPOS.BackColor = System.Drawing.Color.Empty
        Me.PaymentPOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentPOS.Caption = "پرداخت POS:"
        Me.PaymentPOS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentPOS.Label_Size = 120
        Me.PaymentPOS.Location = New System.Drawing.Point(6, 203)
        Me.PaymentPOS.Max_Len = 15
        Me.PaymentPOS.Name = "PaymentPOS"
        Me.PaymentPOS.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.PaymentPOS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentPOS.Size = New System.Drawing.Size(400, 36)
        Me.PaymentPOS.TabIndex = 9
        Me.PaymentPOS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.PaymentPOS.Text_Size = 270
        Me.PaymentPOS.Validate_Visible = False
        Me.PaymentPOS.Value = "0"
        '
        'PaymentOnline
        '
        Me.PaymentOnline.BackColor = System.Drawing.Color.Empty
        Me.PaymentOnline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentOnline.Caption = "پرداخت آنلاین:"
        Me.PaymentOnline.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentOnline.Label_Size = 120
        Me.PaymentOnline.Location = New System.Drawing.Point(413, 245)
        Me.PaymentOnline.Max_Len = 15
        Me.PaymentOnline.Name = "PaymentOnline"
        Me.PaymentOnline.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.PaymentOnline.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentOnline.Size = New System.Drawing.Size(400, 36)
        Me.PaymentOnline.TabIndex = 10
        Me.PaymentOnline.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.PaymentOnline.Text_Size = 270
        Me.PaymentOnline.Validate_Visible = False
        Me.PaymentOnline.Value = "0"
        Me.PaymentOnline.Z_ReadOnly = True
        '
        'Remaining
        '
        Me.Remaining.BackColor = System.Drawing.Color.Empty
        Me.Remaining.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Remaining.Caption = "باقیمانده:"
        Me.Remaining.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Remaining.Label_Size = 120
        Me.Remaining.Location = New System.Drawing.Point(6, 245)
        Me.Remaining.Max_Len = 15
        Me.Remaining.Name = "Remaining"
        Me.Remaining.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Remaining.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Remaining.Size = New System.Drawing.Size(400, 36)
        Me.Remaining.TabIndex = 11
        Me.Remaining.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.Remaining.Text_Size = 270
        Me.Remaining.Validate_Visible = False
        Me.Remaining.Value = "0"
        Me.Remaining.Z_ReadOnly = True
        '
        'Description
        '
        Me.Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description.BackColor = System.Drawing.Color.Empty
        Me.Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Description.Caption = "توضیحات:"
        Me.Description.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Description.Label_Size = 120
        Me.Description.Location = New System.Drawing.Point(6, 287)
        Me.Description.Max_Len = 500
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 76)
        Me.Description.TabIndex = 12
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small_Size
        Me.Description.Text_Size = 687
        Me.Description.Validate_Visible = False
        Me.Description.Value = ""
        '
        'Code_Branch
        '
        Me.Code_Branch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Branch.Caption = "کلینیک:"
        Me.Code_Branch.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Branch.Label_Size = 120
        Me.Code_Branch.Location = New System.Drawing.Point(198, 23)
        Me.Code_Branch.Name = "Code_Branch"
        Me.Code_Branch.Size = New System.Drawing.Size(333, 36)
        Me.Code_Branch.TabIndex = 7
        Me.Code_Branch.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.S_Branch
        Me.Code_Branch.Text_Size = 227
        Me.Code_Branch.Validate_Visible = False
        Me.Code_Branch.Value = 0.0R
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(155, 28)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Form_C_Reservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 514)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_C_Reservation"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Code_Customer As UC_SH
    Friend WithEvents Code_Consultant As UC_SH
    Friend WithEvents Start_Time As UC_Date_Time
    Friend WithEvents Code_SL_Type As UC_SubChild
    Friend WithEvents TotalPrice As ERP.Tools.UC_TextBox
    Friend WithEvents ColleagueDiscount As ERP.Tools.UC_TextBox
    Friend WithEvents PriceDiscount As ERP.Tools.UC_TextBox
    Friend WithEvents ConsultantDiscount As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentCash As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentPOS As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentOnline As ERP.Tools.UC_TextBox
    Friend WithEvents Remaining As ERP.Tools.UC_TextBox
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
    Friend WithEvents Status As Checkbox
End Class
End Namespace
