Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_Setting
    Inherits Clinic.Form_Save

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
        Me.SMS_LineNumber = New ERP.Tools.UC_TextBox()
        Me.SMS_Pass = New ERP.Tools.UC_TextBox()
        Me.SMS_User = New ERP.Tools.UC_TextBox()
        Me.SMS_Provider = New Clinic.UC_ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UC_TextBox1 = New ERP.Tools.UC_TextBox()
        Me.IS_SMS_Reserve = New Clinic.Checkbox()
        Me.SMS_Reservation = New ERP.Tools.UC_TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UC_TextBox2 = New ERP.Tools.UC_TextBox()
        Me.IS_SMS_RND = New Clinic.Checkbox()
        Me.SMS_RND = New ERP.Tools.UC_TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ColleagueDiscount2 = New ERP.Tools.UC_TextBox()
        Me.ColleagueDiscount1 = New ERP.Tools.UC_TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(691, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(537, 24)
        Me.CmdSave2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 309)
        Me.GroupBox1.Size = New System.Drawing.Size(835, 68)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 291)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 249)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "تنظیمات پیامک"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Controls.Add(Me.SMS_LineNumber)
        Me.GroupBox2.Controls.Add(Me.SMS_Pass)
        Me.GroupBox2.Controls.Add(Me.SMS_User)
        Me.GroupBox2.Controls.Add(Me.SMS_Provider)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 238)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'SMS_LineNumber
        '
        Me.SMS_LineNumber.BackColor = System.Drawing.Color.Empty
        Me.SMS_LineNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_LineNumber.Caption = "شماره خط:"
        Me.SMS_LineNumber.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_LineNumber.Label_Size = 120
        Me.SMS_LineNumber.Location = New System.Drawing.Point(6, 35)
        Me.SMS_LineNumber.Max_Len = 20
        Me.SMS_LineNumber.Name = "SMS_LineNumber"
        Me.SMS_LineNumber.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Code_Count
        Me.SMS_LineNumber.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SMS_LineNumber.Size = New System.Drawing.Size(400, 36)
        Me.SMS_LineNumber.TabIndex = 6
        Me.SMS_LineNumber.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.SMS_LineNumber.Text_Size = 280
        Me.SMS_LineNumber.Value = "0"
        '
        'SMS_Pass
        '
        Me.SMS_Pass.BackColor = System.Drawing.Color.Empty
        Me.SMS_Pass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_Pass.Caption = "کلمه عبور:"
        Me.SMS_Pass.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_Pass.Label_Size = 120
        Me.SMS_Pass.Location = New System.Drawing.Point(7, 95)
        Me.SMS_Pass.Max_Len = 20
        Me.SMS_Pass.Name = "SMS_Pass"
        Me.SMS_Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SMS_Pass.Size = New System.Drawing.Size(400, 36)
        Me.SMS_Pass.TabIndex = 5
        Me.SMS_Pass.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.SMS_Pass.Text_Size = 280
        Me.SMS_Pass.Value = ""
        '
        'SMS_User
        '
        Me.SMS_User.BackColor = System.Drawing.Color.Empty
        Me.SMS_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_User.Caption = "نام کاربری:"
        Me.SMS_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_User.Label_Size = 120
        Me.SMS_User.Location = New System.Drawing.Point(413, 95)
        Me.SMS_User.Max_Len = 20
        Me.SMS_User.Name = "SMS_User"
        Me.SMS_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SMS_User.Size = New System.Drawing.Size(400, 36)
        Me.SMS_User.TabIndex = 4
        Me.SMS_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.SMS_User.Text_Size = 280
        Me.SMS_User.Value = ""
        '
        'SMS_Provider
        '
        Me.SMS_Provider.BackColor = System.Drawing.Color.Empty
        Me.SMS_Provider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_Provider.Caption = "نوع پنل:"
        Me.SMS_Provider.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_Provider.Items.AddRange(New Object() {"1 - نگین رایانه"})
        Me.SMS_Provider.Label_Size = 120
        Me.SMS_Provider.Location = New System.Drawing.Point(413, 35)
        Me.SMS_Provider.Name = "SMS_Provider"
        Me.SMS_Provider.SelectedIndex = -1
        Me.SMS_Provider.Size = New System.Drawing.Size(400, 36)
        Me.SMS_Provider.TabIndex = 3
        Me.SMS_Provider.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.SMS_Provider.Text_Size = 280
        Me.SMS_Provider.Value = -1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage2.Controls.Add(Me.UC_TextBox1)
        Me.TabPage2.Controls.Add(Me.IS_SMS_Reserve)
        Me.TabPage2.Controls.Add(Me.SMS_Reservation)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 249)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "پیامک هوشمند رزرو نوبت"
        '
        'UC_TextBox1
        '
        Me.UC_TextBox1.BackColor = System.Drawing.Color.Empty
        Me.UC_TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_TextBox1.Caption = "راهنما"
        Me.UC_TextBox1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_TextBox1.Label_Size = 51
        Me.UC_TextBox1.Location = New System.Drawing.Point(9, 213)
        Me.UC_TextBox1.Max_Len = 100
        Me.UC_TextBox1.Name = "UC_TextBox1"
        Me.UC_TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.UC_TextBox1.Size = New System.Drawing.Size(807, 36)
        Me.UC_TextBox1.TabIndex = 13
        Me.UC_TextBox1.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.UC_TextBox1.Text_Size = 756
        Me.UC_TextBox1.Value = "AMOUNT, PRICE, DATE, TIME, CONSULTANT, NAME, PID"
        Me.UC_TextBox1.Z_ReadOnly = True
        '
        'IS_SMS_Reserve
        '
        Me.IS_SMS_Reserve.AutoSize = True
        Me.IS_SMS_Reserve.Location = New System.Drawing.Point(753, 6)
        Me.IS_SMS_Reserve.Name = "IS_SMS_Reserve"
        Me.IS_SMS_Reserve.Size = New System.Drawing.Size(63, 33)
        Me.IS_SMS_Reserve.TabIndex = 12
        Me.IS_SMS_Reserve.Text = "فعال:"
        Me.IS_SMS_Reserve.UseVisualStyleBackColor = True
        Me.IS_SMS_Reserve.Value = 0
        '
        'SMS_Reservation
        '
        Me.SMS_Reservation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SMS_Reservation.BackColor = System.Drawing.Color.Empty
        Me.SMS_Reservation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_Reservation.Caption = "متن:"
        Me.SMS_Reservation.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_Reservation.Label_Size = 51
        Me.SMS_Reservation.Location = New System.Drawing.Point(9, 45)
        Me.SMS_Reservation.Max_Len = 2000
        Me.SMS_Reservation.Name = "SMS_Reservation"
        Me.SMS_Reservation.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SMS_Reservation.Size = New System.Drawing.Size(807, 164)
        Me.SMS_Reservation.TabIndex = 7
        Me.SMS_Reservation.Text_Size = 756
        Me.SMS_Reservation.Value = ""
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage3.Controls.Add(Me.UC_TextBox2)
        Me.TabPage3.Controls.Add(Me.IS_SMS_RND)
        Me.TabPage3.Controls.Add(Me.SMS_RND)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(825, 249)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "پیامک هوشمند لینک پرداخت"
        '
        'UC_TextBox2
        '
        Me.UC_TextBox2.BackColor = System.Drawing.Color.Empty
        Me.UC_TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_TextBox2.Caption = "راهنما"
        Me.UC_TextBox2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_TextBox2.Label_Size = 51
        Me.UC_TextBox2.Location = New System.Drawing.Point(9, 213)
        Me.UC_TextBox2.Max_Len = 100
        Me.UC_TextBox2.Name = "UC_TextBox2"
        Me.UC_TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.UC_TextBox2.Size = New System.Drawing.Size(807, 36)
        Me.UC_TextBox2.TabIndex = 14
        Me.UC_TextBox2.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.UC_TextBox2.Text_Size = 756
        Me.UC_TextBox2.Value = "AMOUNT, PRICE, DATE, TIME, CONSULTANT, NAME, PID"
        Me.UC_TextBox2.Z_ReadOnly = True
        '
        'IS_SMS_RND
        '
        Me.IS_SMS_RND.AutoSize = True
        Me.IS_SMS_RND.Location = New System.Drawing.Point(753, 6)
        Me.IS_SMS_RND.Name = "IS_SMS_RND"
        Me.IS_SMS_RND.Size = New System.Drawing.Size(63, 33)
        Me.IS_SMS_RND.TabIndex = 12
        Me.IS_SMS_RND.Text = "فعال:"
        Me.IS_SMS_RND.UseVisualStyleBackColor = True
        Me.IS_SMS_RND.Value = 0
        '
        'SMS_RND
        '
        Me.SMS_RND.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SMS_RND.BackColor = System.Drawing.Color.Empty
        Me.SMS_RND.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SMS_RND.Caption = "متن:"
        Me.SMS_RND.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SMS_RND.Label_Size = 51
        Me.SMS_RND.Location = New System.Drawing.Point(9, 45)
        Me.SMS_RND.Max_Len = 2000
        Me.SMS_RND.Name = "SMS_RND"
        Me.SMS_RND.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SMS_RND.Size = New System.Drawing.Size(807, 164)
        Me.SMS_RND.TabIndex = 6
        Me.SMS_RND.Text_Size = 756
        Me.SMS_RND.Value = ""
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage4.Controls.Add(Me.ColleagueDiscount2)
        Me.TabPage4.Controls.Add(Me.ColleagueDiscount1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 38)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(825, 249)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "تخفیفات"
        '
        'ColleagueDiscount2
        '
        Me.ColleagueDiscount2.BackColor = System.Drawing.Color.Empty
        Me.ColleagueDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColleagueDiscount2.Caption = "تخفیف همکار ویژه:"
        Me.ColleagueDiscount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ColleagueDiscount2.Label_Size = 163
        Me.ColleagueDiscount2.Location = New System.Drawing.Point(358, 80)
        Me.ColleagueDiscount2.Max_Len = 2
        Me.ColleagueDiscount2.Name = "ColleagueDiscount2"
        Me.ColleagueDiscount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Int
        Me.ColleagueDiscount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ColleagueDiscount2.Size = New System.Drawing.Size(443, 36)
        Me.ColleagueDiscount2.TabIndex = 8
        Me.ColleagueDiscount2.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.ColleagueDiscount2.Text_Size = 280
        Me.ColleagueDiscount2.Value = "0"
        '
        'ColleagueDiscount1
        '
        Me.ColleagueDiscount1.BackColor = System.Drawing.Color.Empty
        Me.ColleagueDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColleagueDiscount1.Caption = "تخفیف همکاری ساده:"
        Me.ColleagueDiscount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ColleagueDiscount1.Label_Size = 163
        Me.ColleagueDiscount1.Location = New System.Drawing.Point(358, 20)
        Me.ColleagueDiscount1.Max_Len = 2
        Me.ColleagueDiscount1.Name = "ColleagueDiscount1"
        Me.ColleagueDiscount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Int
        Me.ColleagueDiscount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ColleagueDiscount1.Size = New System.Drawing.Size(443, 36)
        Me.ColleagueDiscount1.TabIndex = 7
        Me.ColleagueDiscount1.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Full
        Me.ColleagueDiscount1.Text_Size = 280
        Me.ColleagueDiscount1.Value = "0"
        '
        'Form_S_Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 380)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_Setting"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents SMS_Provider As UC_ComboBox
    Friend WithEvents SMS_Pass As ERP.Tools.UC_TextBox
    Friend WithEvents SMS_User As ERP.Tools.UC_TextBox
    Friend WithEvents SMS_LineNumber As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents SMS_RND As ERP.Tools.UC_TextBox
    Friend WithEvents SMS_Reservation As ERP.Tools.UC_TextBox
    Friend WithEvents IS_SMS_Reserve As Clinic.Checkbox
    Friend WithEvents IS_SMS_RND As Clinic.Checkbox
    Friend WithEvents UC_TextBox1 As ERP.Tools.UC_TextBox
    Friend WithEvents UC_TextBox2 As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents ColleagueDiscount1 As ERP.Tools.UC_TextBox
    Friend WithEvents ColleagueDiscount2 As ERP.Tools.UC_TextBox
End Class
End Namespace
