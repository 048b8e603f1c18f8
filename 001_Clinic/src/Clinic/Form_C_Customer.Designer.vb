Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C_Customer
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
        Me.Mobile2 = New ERP.Tools.UC_TextBox()
        Me.Code_SL_Jop = New Clinic.UC_SubChild()
        Me.Code_SL_Type = New Clinic.UC_SubChild()
        Me.Code_SL_Degree = New Clinic.UC_SubChild()
        Me.Code_SL_Marital = New Clinic.UC_SubChild()
        Me.BrithYear = New ERP.Tools.UC_TextBox()
        Me.Mobile = New ERP.Tools.UC_TextBox()
        Me.Gender = New Clinic.UC_ComboBox()
        Me.Description = New ERP.Tools.UC_TextBox()
        Me.Classe = New ERP.Tools.UC_TextBox()
        Me.LastName = New ERP.Tools.UC_TextBox()
        Me.FirstName = New ERP.Tools.UC_TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.IS_Colleague = New Clinic.UC_ComboBox()
        Me.Status = New Clinic.Checkbox()
        Me.Code_Branch = New Clinic.UC_Branch()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 470)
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
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 464)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 422)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی مراجعین"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Mobile2)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Jop)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Type)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Degree)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Marital)
        Me.GroupBox2.Controls.Add(Me.BrithYear)
        Me.GroupBox2.Controls.Add(Me.Mobile)
        Me.GroupBox2.Controls.Add(Me.Gender)
        Me.GroupBox2.Controls.Add(Me.Description)
        Me.GroupBox2.Controls.Add(Me.Classe)
        Me.GroupBox2.Controls.Add(Me.LastName)
        Me.GroupBox2.Controls.Add(Me.FirstName)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 410)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Mobile2
        '
        Me.Mobile2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mobile2.BackColor = System.Drawing.Color.Empty
        Me.Mobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile2.Caption = "همراه دوم:"
        Me.Mobile2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile2.Label_Size = 120
        Me.Mobile2.Location = New System.Drawing.Point(413, 284)
        Me.Mobile2.Max_Len = 11
        Me.Mobile2.Name = "Mobile2"
        Me.Mobile2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.NumberString
        Me.Mobile2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile2.Size = New System.Drawing.Size(400, 36)
        Me.Mobile2.TabIndex = 11
        Me.Mobile2.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Mobile2.Text_Size = 280
        Me.Mobile2.Value = ""
        '
        'Code_SL_Jop
        '
        Me.Code_SL_Jop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SL_Jop.Caption = "شغل:"
        Me.Code_SL_Jop.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Jop
        Me.Code_SL_Jop.Code = 0.0R
        Me.Code_SL_Jop.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SL_Jop.Label_Size = 120
        Me.Code_SL_Jop.Location = New System.Drawing.Point(413, 235)
        Me.Code_SL_Jop.Name = "Code_SL_Jop"
        Me.Code_SL_Jop.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Jop.TabIndex = 8
        Me.Code_SL_Jop.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Code_SL_Jop.Text_Size = 246
        Me.Code_SL_Jop.Value = 0.0R
        '
        'Code_SL_Type
        '
        Me.Code_SL_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SL_Type.Caption = "درخواست اولیه:"
        Me.Code_SL_Type.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Type
        Me.Code_SL_Type.Code = 0.0R
        Me.Code_SL_Type.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SL_Type.IS_Validate = True
        Me.Code_SL_Type.Label_Size = 120
        Me.Code_SL_Type.Location = New System.Drawing.Point(7, 235)
        Me.Code_SL_Type.Name = "Code_SL_Type"
        Me.Code_SL_Type.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Type.TabIndex = 9
        Me.Code_SL_Type.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Code_SL_Type.Text_Size = 246
        Me.Code_SL_Type.Value = 0.0R
        '
        'Code_SL_Degree
        '
        Me.Code_SL_Degree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SL_Degree.Caption = "مدرک تحصیلی:"
        Me.Code_SL_Degree.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Degree
        Me.Code_SL_Degree.Code = 0.0R
        Me.Code_SL_Degree.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SL_Degree.Label_Size = 120
        Me.Code_SL_Degree.Location = New System.Drawing.Point(7, 184)
        Me.Code_SL_Degree.Name = "Code_SL_Degree"
        Me.Code_SL_Degree.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Degree.TabIndex = 7
        Me.Code_SL_Degree.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Code_SL_Degree.Text_Size = 246
        Me.Code_SL_Degree.Value = 0.0R
        '
        'Code_SL_Marital
        '
        Me.Code_SL_Marital.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SL_Marital.Caption = "وضعیت تاهل:"
        Me.Code_SL_Marital.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Marital
        Me.Code_SL_Marital.Code = 0.0R
        Me.Code_SL_Marital.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SL_Marital.Label_Size = 120
        Me.Code_SL_Marital.Location = New System.Drawing.Point(413, 184)
        Me.Code_SL_Marital.Name = "Code_SL_Marital"
        Me.Code_SL_Marital.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Marital.TabIndex = 6
        Me.Code_SL_Marital.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Code_SL_Marital.Text_Size = 246
        Me.Code_SL_Marital.Value = 0.0R
        '
        'BrithYear
        '
        Me.BrithYear.BackColor = System.Drawing.Color.Empty
        Me.BrithYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BrithYear.Caption = "سال تولد:"
        Me.BrithYear.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.BrithYear.IS_Validate = True
        Me.BrithYear.Label_Size = 120
        Me.BrithYear.Location = New System.Drawing.Point(7, 133)
        Me.BrithYear.Max_Len = 4
        Me.BrithYear.Name = "BrithYear"
        Me.BrithYear.Noe_Text = ERP.Public.EMVC.V_Object.DataType.NumberInt
        Me.BrithYear.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.BrithYear.Size = New System.Drawing.Size(400, 36)
        Me.BrithYear.TabIndex = 5
        Me.BrithYear.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.BrithYear.Text_Size = 280
        Me.BrithYear.Value = "0"
        '
        'Mobile
        '
        Me.Mobile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mobile.BackColor = System.Drawing.Color.Empty
        Me.Mobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile.Caption = "همراه:"
        Me.Mobile.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile.IS_Validate = True
        Me.Mobile.Label_Size = 120
        Me.Mobile.Location = New System.Drawing.Point(7, 34)
        Me.Mobile.Max_Len = 11
        Me.Mobile.Name = "Mobile"
        Me.Mobile.Noe_Text = ERP.Public.EMVC.V_Object.DataType.NumberString
        Me.Mobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile.Size = New System.Drawing.Size(400, 36)
        Me.Mobile.TabIndex = 1
        Me.Mobile.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Mobile.Text_Size = 280
        Me.Mobile.Validate_Visible = True
        Me.Mobile.Value = ""
        '
        'Gender
        '
        Me.Gender.BackColor = System.Drawing.Color.Empty
        Me.Gender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gender.Caption = "جنسیت:"
        Me.Gender.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gender.IS_Validate = True
        Me.Gender.Items.AddRange(New Object() {"1 - خانم", "2 - آقا"})
        Me.Gender.Label_Size = 120
        Me.Gender.Location = New System.Drawing.Point(413, 133)
        Me.Gender.Name = "Gender"
        Me.Gender.SelectedIndex = -1
        Me.Gender.Size = New System.Drawing.Size(400, 36)
        Me.Gender.TabIndex = 4
        Me.Gender.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Gender.Text_Size = 280
        Me.Gender.Value = -1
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
        Me.Description.Location = New System.Drawing.Point(6, 336)
        Me.Description.Max_Len = 2000
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 66)
        Me.Description.TabIndex = 10
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Description.Text_Size = 687
        Me.Description.Value = ""
        '
        'Classe
        '
        Me.Classe.BackColor = System.Drawing.Color.Empty
        Me.Classe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Classe.Caption = "کلاسه پرونده:"
        Me.Classe.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Classe.Label_Size = 120
        Me.Classe.Location = New System.Drawing.Point(413, 35)
        Me.Classe.Max_Len = 20
        Me.Classe.Name = "Classe"
        Me.Classe.Noe_Text = ERP.Public.EMVC.V_Object.DataType.NumberInt
        Me.Classe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Classe.Size = New System.Drawing.Size(400, 36)
        Me.Classe.TabIndex = 0
        Me.Classe.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.Classe.Text_Size = 280
        Me.Classe.Value = "0"
        '
        'LastName
        '
        Me.LastName.BackColor = System.Drawing.Color.Empty
        Me.LastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastName.Caption = "نام خانوادگی:"
        Me.LastName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LastName.IS_Validate = True
        Me.LastName.Label_Size = 120
        Me.LastName.Location = New System.Drawing.Point(7, 84)
        Me.LastName.Max_Len = 50
        Me.LastName.Name = "LastName"
        Me.LastName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LastName.Size = New System.Drawing.Size(400, 36)
        Me.LastName.TabIndex = 3
        Me.LastName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.LastName.Text_Size = 280
        Me.LastName.Validate_Visible = True
        Me.LastName.Value = ""
        '
        'FirstName
        '
        Me.FirstName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstName.BackColor = System.Drawing.Color.Empty
        Me.FirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstName.Caption = "نام:"
        Me.FirstName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FirstName.Label_Size = 120
        Me.FirstName.Location = New System.Drawing.Point(413, 84)
        Me.FirstName.Max_Len = 50
        Me.FirstName.Name = "FirstName"
        Me.FirstName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.FirstName.Size = New System.Drawing.Size(400, 36)
        Me.FirstName.TabIndex = 2
        Me.FirstName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.FirstName.Text_Size = 280
        Me.FirstName.Value = ""
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = My.MySettings.Default.Form_BackColor
        Me.TabPage2.Controls.Add(Me.IS_Colleague)
        Me.TabPage2.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Form_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 422)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "اطلاعات اختصاصی"
        '
        'IS_Colleague
        '
        Me.IS_Colleague.BackColor = System.Drawing.Color.Empty
        Me.IS_Colleague.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IS_Colleague.Caption = "همکار:"
        Me.IS_Colleague.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.IS_Colleague.IS_Validate = True
        Me.IS_Colleague.Items.AddRange(New Object() {"1 - نیست", "2 - همکار ساده", "3 - همکار ویژه"})
        Me.IS_Colleague.Label_Size = 120
        Me.IS_Colleague.Location = New System.Drawing.Point(419, 19)
        Me.IS_Colleague.Name = "IS_Colleague"
        Me.IS_Colleague.SelectedIndex = -1
        Me.IS_Colleague.Size = New System.Drawing.Size(400, 36)
        Me.IS_Colleague.TabIndex = 5
        Me.IS_Colleague.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Custom
        Me.IS_Colleague.Text_Size = 280
        Me.IS_Colleague.Value = -1
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(113, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Code_Branch
        '
        Me.Code_Branch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Branch.Caption = "کلینیک:"
        Me.Code_Branch.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Branch.Label_Size = 100
        Me.Code_Branch.Location = New System.Drawing.Point(179, 23)
        Me.Code_Branch.Name = "Code_Branch"
        Me.Code_Branch.Size = New System.Drawing.Size(350, 36)
        Me.Code_Branch.TabIndex = 7
        Me.Code_Branch.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.S_Branch
        Me.Code_Branch.Text_Size = 244
        Me.Code_Branch.Value = 0.0R
        '
        'Form_C_Customer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 541)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_C_Customer"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents FirstName As ERP.Tools.UC_TextBox
    Friend WithEvents LastName As ERP.Tools.UC_TextBox
    Friend WithEvents Gender As UC_ComboBox
    Friend WithEvents Mobile As ERP.Tools.UC_TextBox
    Friend WithEvents Classe As ERP.Tools.UC_TextBox
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
    Friend WithEvents BrithYear As ERP.Tools.UC_TextBox
    Friend WithEvents Code_SL_Marital As UC_SubChild
    Friend WithEvents Code_SL_Degree As UC_SubChild
    Friend WithEvents Code_SL_Type As UC_SubChild
    Friend WithEvents Code_SL_Jop As UC_SubChild
    Friend WithEvents IS_Colleague As UC_ComboBox
    Friend WithEvents Mobile2 As ERP.Tools.UC_TextBox
End Class
End Namespace
