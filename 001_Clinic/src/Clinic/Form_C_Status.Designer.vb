Imports ERP.Tools

Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_C_Status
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
        Me.Status = New Clinic.UC_ComboBox()
        Me.StatusDescription = New ERP.Tools.UC_TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(280, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(126, 24)
        Me.CmdSave2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 188)
        Me.GroupBox1.Size = New System.Drawing.Size(424, 68)
        Me.GroupBox1.TabIndex = 2
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.Empty
        Me.Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Status.Caption = "وضعیت:"
        Me.Status.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Status.Items.AddRange(New Object() {"کنسل از طرف مشاور", "کنسل از طرف مراجع"})
        Me.Status.Label_Size = 70
        Me.Status.Location = New System.Drawing.Point(10, 47)
        Me.Status.Name = "Status"
        Me.Status.SelectedIndex = -1
        Me.Status.Size = New System.Drawing.Size(410, 36)
        Me.Status.TabIndex = 0
        Me.Status.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Noe_1
        Me.Status.Text_Size = 340
        Me.Status.Value = -1
        '
        'StatusDescription
        '
        Me.StatusDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusDescription.BackColor = System.Drawing.Color.Empty
        Me.StatusDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatusDescription.Caption = "علت:"
        Me.StatusDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.StatusDescription.Label_Size = 70
        Me.StatusDescription.Location = New System.Drawing.Point(10, 100)
        Me.StatusDescription.Max_Len = 250
        Me.StatusDescription.Name = "StatusDescription"
        Me.StatusDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.StatusDescription.Size = New System.Drawing.Size(410, 82)
        Me.StatusDescription.TabIndex = 1
        Me.StatusDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Noe_1
        Me.StatusDescription.Text_Size = 340
        Me.StatusDescription.Value = ""
        '
        'Form_C_Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 259)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.StatusDescription)
        Me.Name = "Form_C_Status"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.StatusDescription, 0)
        Me.Controls.SetChildIndex(Me.Status, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Status As Clinic.UC_ComboBox
    Friend WithEvents StatusDescription As ERP.Tools.UC_TextBox
End Class
End Namespace
