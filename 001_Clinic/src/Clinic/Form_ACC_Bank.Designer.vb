Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ACC_Bank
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New ERP.Tools.GroupBox
        Me.ShortDescription = New ERP.Tools.UC_TextBox
        Me.Name_Bank = New ERP.Tools.UC_TextBox
        Me.SN_Bank = New ERP.Tools.UC_TextBox
        Me.Status = New Checkbox
        Me.Code_Branch = New Clinic.UC_Branch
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 233)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 215)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 173)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "حساب بانکی"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.Name_Bank)
        Me.GroupBox2.Controls.Add(Me.SN_Bank)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 162)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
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
        Me.ShortDescription.Location = New System.Drawing.Point(6, 79)
        Me.ShortDescription.Max_Len = 2000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(807, 66)
        Me.ShortDescription.TabIndex = 11
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.BigSize
        Me.ShortDescription.Text_Size = 687
        Me.ShortDescription.Value = ""
        '
        'Name_Bank
        '
        Me.Name_Bank.BackColor = System.Drawing.Color.Empty
        Me.Name_Bank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Bank.Caption = "نام بانک:"
        Me.Name_Bank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Bank.IS_Validate = True
        Me.Name_Bank.Label_Size = 120
        Me.Name_Bank.Location = New System.Drawing.Point(6, 27)
        Me.Name_Bank.Max_Len = 50
        Me.Name_Bank.Name = "Name_Bank"
        Me.Name_Bank.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Bank.Size = New System.Drawing.Size(400, 36)
        Me.Name_Bank.TabIndex = 1
        Me.Name_Bank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.BigSize
        Me.Name_Bank.Text_Size = 280
        Me.Name_Bank.Validate_Visible = True
        Me.Name_Bank.Value = ""
        '
        'SN_Bank
        '
        Me.SN_Bank.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SN_Bank.BackColor = System.Drawing.Color.Empty
        Me.SN_Bank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SN_Bank.Caption = "شماره حساب:"
        Me.SN_Bank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SN_Bank.IS_Validate = True
        Me.SN_Bank.Label_Size = 120
        Me.SN_Bank.Location = New System.Drawing.Point(413, 27)
        Me.SN_Bank.Max_Len = 50
        Me.SN_Bank.Name = "SN_Bank"
        Me.SN_Bank.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SN_Bank.Size = New System.Drawing.Size(400, 36)
        Me.SN_Bank.TabIndex = 0
        Me.SN_Bank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.BigSize
        Me.SN_Bank.Text_Size = 280
        Me.SN_Bank.Validate_Visible = True
        Me.SN_Bank.Value = ""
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
        Me.Code_Branch.Label_Size = 120
        Me.Code_Branch.Location = New System.Drawing.Point(188, 23)
        Me.Code_Branch.Name = "Code_Branch"
        Me.Code_Branch.Size = New System.Drawing.Size(333, 36)
        Me.Code_Branch.TabIndex = 8
        Me.Code_Branch.Table_Type = Global.Clinic.Z_Models.MVC_Classes.Table_Type.S_Branch
        Me.Code_Branch.Text_Size = 227
        Me.Code_Branch.Validate_Visible = False
        Me.Code_Branch.Value = 0
        '
        'Form_ACC_Bank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 304)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_ACC_Bank"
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
    Friend WithEvents SN_Bank As ERP.Tools.UC_TextBox
    Friend WithEvents Name_Bank As ERP.Tools.UC_TextBox
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As Clinic.UC_Branch
End Class
End Namespace
