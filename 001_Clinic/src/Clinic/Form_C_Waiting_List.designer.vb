Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C_Waiting_List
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
        Me.Code_Consultant = New Clinic.UC_SH()
        Me.Code_SL_Type = New Clinic.UC_SubChild()
        Me.Description = New ERP.Tools.UC_TextBox()
        Me.Code_Branch = New Clinic.UC_Branch()
        Me.Mobile = New ERP.Tools.UC_TextBox()
        Me.Gender = New Clinic.UC_ComboBox()
        Me.LastName = New ERP.Tools.UC_TextBox()
        Me.FirstName = New ERP.Tools.UC_TextBox()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 331)
        Me.GroupBox1.Size = New System.Drawing.Size(835, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 325)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 283)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی مشاور"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Mobile)
        Me.GroupBox2.Controls.Add(Me.Gender)
        Me.GroupBox2.Controls.Add(Me.LastName)
        Me.GroupBox2.Controls.Add(Me.FirstName)
        Me.GroupBox2.Controls.Add(Me.Code_Consultant)
        Me.GroupBox2.Controls.Add(Me.Code_SL_Type)
        Me.GroupBox2.Controls.Add(Me.Description)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 270)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_Consultant
        '
        Me.Code_Consultant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Consultant.Caption = "مشاور:"
        Me.Code_Consultant.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Consultant.IS_Validate = True
        Me.Code_Consultant.Label_Size = 120
        Me.Code_Consultant.Location = New System.Drawing.Point(413, 35)
        Me.Code_Consultant.Name = "Code_Consultant"
        Me.Code_Consultant.Size = New System.Drawing.Size(400, 36)
        Me.Code_Consultant.TabIndex = 0
        Me.Code_Consultant.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.C_Consultant
        Me.Code_Consultant.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
        Me.Code_Consultant.Text_Size = 246
        Me.Code_Consultant.Value = 0.0R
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
        Me.Code_SL_Type.Location = New System.Drawing.Point(6, 35)
        Me.Code_SL_Type.Name = "Code_SL_Type"
        Me.Code_SL_Type.Size = New System.Drawing.Size(400, 36)
        Me.Code_SL_Type.TabIndex = 1
        Me.Code_SL_Type.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
        Me.Code_SL_Type.Text_Size = 246
        Me.Code_SL_Type.Value = 1000.0R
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
        Me.Description.Location = New System.Drawing.Point(6, 195)
        Me.Description.Max_Len = 2000
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 66)
        Me.Description.TabIndex = 6
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
        Me.Description.Text_Size = 687
        Me.Description.Value = ""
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
        Me.Code_Branch.Validate_Visible = False
        Me.Code_Branch.Value = 0.0R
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
        Me.Mobile.Location = New System.Drawing.Point(6, 134)
        Me.Mobile.Max_Len = 11
        Me.Mobile.Name = "Mobile"
        Me.Mobile.Noe_Text = ERP.Public.EMVC.V_Object.DataType.FormatPhone
        Me.Mobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile.Size = New System.Drawing.Size(400, 36)
        Me.Mobile.TabIndex = 5
        Me.Mobile.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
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
        Me.Gender.Location = New System.Drawing.Point(412, 134)
        Me.Gender.Name = "Gender"
        Me.Gender.SelectedIndex = -1
        Me.Gender.Size = New System.Drawing.Size(400, 36)
        Me.Gender.TabIndex = 4
        Me.Gender.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
        Me.Gender.Text_Size = 280
        Me.Gender.Value = -1
        '
        'LastName
        '
        Me.LastName.BackColor = System.Drawing.Color.Empty
        Me.LastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastName.Caption = "نام خانوادگی:"
        Me.LastName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LastName.IS_Validate = True
        Me.LastName.Label_Size = 120
        Me.LastName.Location = New System.Drawing.Point(6, 85)
        Me.LastName.Max_Len = 50
        Me.LastName.Name = "LastName"
        Me.LastName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LastName.Size = New System.Drawing.Size(400, 36)
        Me.LastName.TabIndex = 3
        Me.LastName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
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
        Me.FirstName.Location = New System.Drawing.Point(412, 85)
        Me.FirstName.Max_Len = 50
        Me.FirstName.Name = "FirstName"
        Me.FirstName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.FirstName.Size = New System.Drawing.Size(400, 36)
        Me.FirstName.TabIndex = 2
        Me.FirstName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Large
        Me.FirstName.Text_Size = 280
        Me.FirstName.Value = ""
        '
        'Form_C_Waiting_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 402)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_C_Waiting_List"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
    Friend WithEvents Code_SL_Type As UC_SubChild
    Friend WithEvents Code_Consultant As UC_SH
    Friend WithEvents Mobile As ERP.Tools.UC_TextBox
    Friend WithEvents Gender As UC_ComboBox
    Friend WithEvents LastName As ERP.Tools.UC_TextBox
    Friend WithEvents FirstName As ERP.Tools.UC_TextBox
End Class
End Namespace
