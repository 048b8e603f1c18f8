Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_ACC_Cashier
    Inherits Form_Save

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Price_Max = New ERP.Tools.UC_TextBox()
        Me.Price_Min = New ERP.Tools.UC_TextBox()
        Me.Fame_Cashier = New ERP.Tools.UC_TextBox()
        Me.Name_Cashier = New ERP.Tools.UC_TextBox()
        Me.Status = New Clinic.Checkbox()
        Me.Code_Branch = New Clinic.UC_Branch()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 223)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 205)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 163)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "صندوقدار"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Price_Max)
        Me.GroupBox2.Controls.Add(Me.Price_Min)
        Me.GroupBox2.Controls.Add(Me.Fame_Cashier)
        Me.GroupBox2.Controls.Add(Me.Name_Cashier)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 152)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Price_Max
        '
        Me.Price_Max.BackColor = System.Drawing.Color.Empty
        Me.Price_Max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Max.Caption = "حداکثر موجودی:"
        Me.Price_Max.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Max.Label_Size = 120
        Me.Price_Max.Location = New System.Drawing.Point(7, 84)
        Me.Price_Max.Max_Len = 15
        Me.Price_Max.Name = "Price_Max"
        Me.Price_Max.Noe_Text = ERP.Public.EMVC.V_Object.DataType.INTEGER
        Me.Price_Max.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Max.Size = New System.Drawing.Size(400, 36)
        Me.Price_Max.TabIndex = 3
        Me.Price_Max.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal
        Me.Price_Max.Text_Size = 280
        Me.Price_Max.Value = "0"
        '
        'Price_Min
        '
        Me.Price_Min.BackColor = System.Drawing.Color.Empty
        Me.Price_Min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Min.Caption = "حداقل موجودی:"
        Me.Price_Min.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Min.Label_Size = 120
        Me.Price_Min.Location = New System.Drawing.Point(413, 84)
        Me.Price_Min.Max_Len = 15
        Me.Price_Min.Name = "Price_Min"
        Me.Price_Min.Noe_Text = ERP.Public.EMVC.V_Object.DataType.INTEGER
        Me.Price_Min.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Min.Size = New System.Drawing.Size(400, 36)
        Me.Price_Min.TabIndex = 2
        Me.Price_Min.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal
        Me.Price_Min.Text_Size = 280
        Me.Price_Min.Value = "0"
        '
        'Fame_Cashier
        '
        Me.Fame_Cashier.BackColor = System.Drawing.Color.Empty
        Me.Fame_Cashier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fame_Cashier.Caption = "نام خانوادگی:"
        Me.Fame_Cashier.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Fame_Cashier.IS_Validate = True
        Me.Fame_Cashier.Label_Size = 120
        Me.Fame_Cashier.Location = New System.Drawing.Point(6, 27)
        Me.Fame_Cashier.Max_Len = 50
        Me.Fame_Cashier.Name = "Fame_Cashier"
        Me.Fame_Cashier.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Fame_Cashier.Size = New System.Drawing.Size(400, 36)
        Me.Fame_Cashier.TabIndex = 1
        Me.Fame_Cashier.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal
        Me.Fame_Cashier.Text_Size = 280
        Me.Fame_Cashier.Validate_Visible = True
        Me.Fame_Cashier.Value = ""
        '
        'Name_Cashier
        '
        Me.Name_Cashier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_Cashier.BackColor = System.Drawing.Color.Empty
        Me.Name_Cashier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Cashier.Caption = "نام:"
        Me.Name_Cashier.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Cashier.IS_Validate = True
        Me.Name_Cashier.Label_Size = 120
        Me.Name_Cashier.Location = New System.Drawing.Point(413, 27)
        Me.Name_Cashier.Max_Len = 50
        Me.Name_Cashier.Name = "Name_Cashier"
        Me.Name_Cashier.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Cashier.Size = New System.Drawing.Size(400, 36)
        Me.Name_Cashier.TabIndex = 0
        Me.Name_Cashier.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal
        Me.Name_Cashier.Text_Size = 280
        Me.Name_Cashier.Validate_Visible = True
        Me.Name_Cashier.Value = ""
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
        Me.Code_Branch.Location = New System.Drawing.Point(198, 23)
        Me.Code_Branch.Name = "Code_Branch"
        Me.Code_Branch.Size = New System.Drawing.Size(333, 36)
        Me.Code_Branch.TabIndex = 8
        Me.Code_Branch.Table_Type = Clinic.Z_Models.MVC_Classes.Table_Type.S_Branch
        Me.Code_Branch.Text_Size = 227
        Me.Code_Branch.Validate_Visible = False
        Me.Code_Branch.Value = 0R
        '
        'Form_ACC_Cashier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 294)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_ACC_Cashier"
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
    Friend WithEvents Name_Cashier As ERP.Tools.UC_TextBox
    Friend WithEvents Fame_Cashier As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Max As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Min As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
End Class
End Namespace
