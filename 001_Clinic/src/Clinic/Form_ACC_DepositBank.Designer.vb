Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ACC_DepositBank
    Inherits Form_Save

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Date_DepositBank = New Clinic.UC_Date()
        Me.Code_Bank = New Clinic.UC_SH()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.FishNum = New ERP.Tools.UC_TextBox()
        Me.Price_Cash = New ERP.Tools.UC_TextBox()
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
        Me.TabPage1.Text = "واریز به بانک"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Date_DepositBank)
        Me.GroupBox2.Controls.Add(Me.Code_Bank)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.FishNum)
        Me.GroupBox2.Controls.Add(Me.Price_Cash)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 230)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Date_DepositBank
        '
        Me.Date_DepositBank.BackColor = System.Drawing.SystemColors.Window
        Me.Date_DepositBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_DepositBank.Caption = "تاریخ واریز:"
        Me.Date_DepositBank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_DepositBank.IS_Validate = True
        Me.Date_DepositBank.Label_Size = 120
        Me.Date_DepositBank.Location = New System.Drawing.Point(6, 27)
        Me.Date_DepositBank.Miladi_Value = New Date(CType(0, Long))
        Me.Date_DepositBank.Name = "Date_DepositBank"
        Me.Date_DepositBank.Size = New System.Drawing.Size(400, 36)
        Me.Date_DepositBank.TabIndex = 1
        Me.Date_DepositBank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Date_DepositBank.Text_Size = 280
        Me.Date_DepositBank.Value = ""
        '
        'Code_Bank
        '
        Me.Code_Bank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Bank.Caption = "حساب بانکی:"
        Me.Code_Bank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Bank.IS_Validate = True
        Me.Code_Bank.Label_Size = 120
        Me.Code_Bank.Location = New System.Drawing.Point(413, 84)
        Me.Code_Bank.Name = "Code_Bank"
        Me.Code_Bank.Size = New System.Drawing.Size(400, 36)
        Me.Code_Bank.TabIndex = 2
        Me.Code_Bank.Table_Type = Z_Models.MVC_Classes.Table_Type.ACC_Bank
        Me.Code_Bank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Code_Bank.Text_Size = 246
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
        Me.ShortDescription.TabIndex = 4
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.ShortDescription.Text_Size = 687
        Me.ShortDescription.Value = ""
        '
        'FishNum
        '
        Me.FishNum.BackColor = System.Drawing.Color.Empty
        Me.FishNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FishNum.Caption = "شماره فیش:"
        Me.FishNum.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FishNum.IS_Validate = True
        Me.FishNum.Label_Size = 120
        Me.FishNum.Location = New System.Drawing.Point(6, 84)
        Me.FishNum.Max_Len = 50
        Me.FishNum.Name = "FishNum"
        Me.FishNum.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.FishNum.Size = New System.Drawing.Size(400, 36)
        Me.FishNum.TabIndex = 3
        Me.FishNum.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.FishNum.Text_Size = 280
        Me.FishNum.Validate_Visible = True
        Me.FishNum.Value = ""
        '
        'Price_Cash
        '
        Me.Price_Cash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price_Cash.BackColor = System.Drawing.Color.Empty
        Me.Price_Cash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Cash.Caption = "مبلغ واریز:"
        Me.Price_Cash.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Cash.IS_Validate = True
        Me.Price_Cash.Label_Size = 120
        Me.Price_Cash.Location = New System.Drawing.Point(413, 27)
        Me.Price_Cash.Max_Len = 15
        Me.Price_Cash.Name = "Price_Cash"
        Me.Price_Cash.Noe_Text = Global.ERP.Public.EMVC.V_Object.DataType.FarsiNumber
        Me.Price_Cash.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Cash.Size = New System.Drawing.Size(400, 36)
        Me.Price_Cash.TabIndex = 0
        Me.Price_Cash.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Price_Cash.Text_Size = 280
        Me.Price_Cash.Validate_Visible = True
        Me.Price_Cash.Value = "0"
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
        'Form_ACC_DepositBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 372)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ACC_DepositBank"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As Windows.Forms.TabControl
    Friend WithEvents TabPage1 As Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Price_Cash As ERP.Tools.UC_TextBox
    Friend WithEvents FishNum As ERP.Tools.UC_TextBox
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As UC_Branch
    Friend WithEvents Code_Bank As UC_SH
    Friend WithEvents Date_DepositBank As UC_Date
End Class
End Namespace
