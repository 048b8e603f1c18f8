Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C_Notes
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
        Me.Urgency = New Clinic.UC_ComboBox()
        Me.Code_User_Notes = New Clinic.UC_SH()
        Me.Date_C_Notes = New Clinic.UC_Date_Time()
        Me.Code_Consultant = New Clinic.UC_SH()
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
        Me.TabPage1.Text = "یادداشت"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Urgency)
        Me.GroupBox2.Controls.Add(Me.Code_User_Notes)
        Me.GroupBox2.Controls.Add(Me.Date_C_Notes)
        Me.GroupBox2.Controls.Add(Me.Code_Consultant)
        Me.GroupBox2.Controls.Add(Me.Description)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 230)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Urgency
        '
        Me.Urgency.BackColor = System.Drawing.Color.Empty
        Me.Urgency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Urgency.Caption = "فوریت:"
        Me.Urgency.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Urgency.Items.AddRange(New Object() {"عادی", "مهم", "فوری", "بسیار فوری"})
        Me.Urgency.Label_Size = 69
        Me.Urgency.Location = New System.Drawing.Point(6, 89)
        Me.Urgency.Name = "Urgency"
        Me.Urgency.SelectedIndex = -1
        Me.Urgency.Size = New System.Drawing.Size(258, 36)
        Me.Urgency.TabIndex = 3
        Me.Urgency.Text_Size = 189
        Me.Urgency.Value = -1
        '
        'Code_User_Notes
        '
        Me.Code_User_Notes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_User_Notes.Caption = "همکار:"
        Me.Code_User_Notes.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_User_Notes.Label_Size = 120
        Me.Code_User_Notes.Location = New System.Drawing.Point(6, 35)
        Me.Code_User_Notes.Name = "Code_User_Notes"
        Me.Code_User_Notes.Size = New System.Drawing.Size(400, 36)
        Me.Code_User_Notes.TabIndex = 1
        Me.Code_User_Notes.Table_Type = Z_Models.MVC_Classes.Table_Type.S_User_Setting
        Me.Code_User_Notes.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Big
        Me.Code_User_Notes.Text_Size = 299
        Me.Code_User_Notes.Validate_Visible = False
        Me.Code_User_Notes.Value = 0.0R
        '
        'Date_C_Notes
        '
        Me.Date_C_Notes.BackColor = System.Drawing.SystemColors.Window
        Me.Date_C_Notes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_C_Notes.Caption = "زمان یادآوری:"
        Me.Date_C_Notes.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_C_Notes.Label_Size = 115
        Me.Date_C_Notes.Location = New System.Drawing.Point(270, 89)
        Me.Date_C_Notes.Miladi_Value = New Date(CType(0, Long))
        Me.Date_C_Notes.Name = "Date_C_Notes"
        Me.Date_C_Notes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Date_C_Notes.Size = New System.Drawing.Size(543, 36)
        Me.Date_C_Notes.TabIndex = 2
        Me.Date_C_Notes.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Big
        Me.Date_C_Notes.Text_Size = 428
        Me.Date_C_Notes.Value = "/00/00-0:0"
        '
        'Code_Consultant
        '
        Me.Code_Consultant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Consultant.Caption = "مشاور:"
        Me.Code_Consultant.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Consultant.Label_Size = 120
        Me.Code_Consultant.Location = New System.Drawing.Point(413, 35)
        Me.Code_Consultant.Name = "Code_Consultant"
        Me.Code_Consultant.Size = New System.Drawing.Size(400, 36)
        Me.Code_Consultant.TabIndex = 0
        Me.Code_Consultant.Table_Type = Z_Models.MVC_Classes.Table_Type.C_Consultant
        Me.Code_Consultant.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Big
        Me.Code_Consultant.Text_Size = 299
        Me.Code_Consultant.Validate_Visible = False
        Me.Code_Consultant.Value = 0.0R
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
        Me.Description.Location = New System.Drawing.Point(6, 142)
        Me.Description.Max_Len = 2000
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 66)
        Me.Description.TabIndex = 4
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Big
        Me.Description.Text_Size = 687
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
        Me.Code_Branch.Table_Type = Z_Models.MVC_Classes.Table_Type.S_Branch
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
        'Form_C_Notes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 372)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_C_Notes"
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
    Friend WithEvents Status As Checkbox
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
    Friend WithEvents Code_Consultant As UC_SH
    Friend WithEvents Date_C_Notes As UC_Date_Time
    Friend WithEvents Code_User_Notes As UC_SH
    Friend WithEvents Urgency As UC_ComboBox
End Class
End Namespace
