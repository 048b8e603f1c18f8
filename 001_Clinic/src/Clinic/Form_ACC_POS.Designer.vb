Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ACC_POS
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
        Me.Code_Bank = New Clinic.UC_SH()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.Name_POS = New ERP.Tools.UC_TextBox()
        Me.IP_POS = New ERP.Tools.UC_TextBox()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 301)
        Me.GroupBox1.Size = New System.Drawing.Size(835, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Branch, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 283)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 241)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "POS بانکی"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_Bank)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.Name_POS)
        Me.GroupBox2.Controls.Add(Me.IP_POS)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 230)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_Bank
        '
        Me.Code_Bank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Bank.Caption = "حساب بانکی:"
        Me.Code_Bank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Bank.IS_Validate = True
        Me.Code_Bank.Label_Size = 120
        Me.Code_Bank.Location = New System.Drawing.Point(6, 84)
        Me.Code_Bank.Name = "Code_Bank"
        Me.Code_Bank.Size = New System.Drawing.Size(807, 36)
        Me.Code_Bank.TabIndex = 2
        Me.Code_Bank.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.ACC_Bank
        Me.Code_Bank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.AutoSize
        Me.Code_Bank.Text_Size = 653
        Me.Code_Bank.Value = 0.0R
        '
        'ShortDescription
        '
        Me.ShortDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 120
        Me.ShortDescription.Location = New System.Drawing.Point(6, 142)
        Me.ShortDescription.Max_Len = 2000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(807, 66)
        Me.ShortDescription.TabIndex = 3
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.AutoSize
        Me.ShortDescription.Text_Size = 687
        Me.ShortDescription.Value = ""
        '
        'Name_POS
        '
        Me.Name_POS.BackColor = System.Drawing.Color.Empty
        Me.Name_POS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_POS.Caption = "نام POS:"
        Me.Name_POS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_POS.IS_Validate = True
        Me.Name_POS.Label_Size = 120
        Me.Name_POS.Location = New System.Drawing.Point(6, 27)
        Me.Name_POS.Max_Len = 50
        Me.Name_POS.Name = "Name_POS"
        Me.Name_POS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_POS.Size = New System.Drawing.Size(400, 36)
        Me.Name_POS.TabIndex = 1
        Me.Name_POS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.AutoSize
        Me.Name_POS.Text_Size = 280
        Me.Name_POS.Validate_Visible = True
        Me.Name_POS.Value = ""
        '
        'IP_POS
        '
        Me.IP_POS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IP_POS.BackColor = System.Drawing.Color.Empty
        Me.IP_POS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IP_POS.Caption = "IP POS:"
        Me.IP_POS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.IP_POS.Label_Size = 120
        Me.IP_POS.Location = New System.Drawing.Point(413, 27)
        Me.IP_POS.Max_Len = 50
        Me.IP_POS.Name = "IP_POS"
        Me.IP_POS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.IP_POS.Size = New System.Drawing.Size(400, 36)
        Me.IP_POS.TabIndex = 0
        Me.IP_POS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.AutoSize
        Me.IP_POS.Text_Size = 280
        Me.IP_POS.Value = ""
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
        Me.Status.Location = New System.Drawing.Point(113, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Form_ACC_POS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 372)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_ACC_POS"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Clinic.Checkbox
    Friend WithEvents IP_POS As ERP.Tools.UC_TextBox
    Friend WithEvents Name_POS As ERP.Tools.UC_TextBox
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As Clinic.UC_Branch
    Friend WithEvents Code_Bank As Clinic.UC_SH
End Class
End Namespace
