Namespace Clinic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C_Consultant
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
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.ExtraPrice = New ERP.Tools.UC_TextBox()
        Me.SessionPrice = New ERP.Tools.UC_TextBox()
        Me.Email = New ERP.Tools.UC_TextBox()
        Me.EduDegree = New Clinic.UC_ComboBox()
        Me.Mobile = New ERP.Tools.UC_TextBox()
        Me.Gender = New Clinic.UC_ComboBox()
        Me.Description = New ERP.Tools.UC_TextBox()
        Me.CSN = New ERP.Tools.UC_TextBox()
        Me.LastName = New ERP.Tools.UC_TextBox()
        Me.FirstName = New ERP.Tools.UC_TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.IS_Waiting_List = New Clinic.Checkbox()
        Me.List_SL_Type = New Clinic.UC_SubChild_Multi()
        Me.IS_Online_Reserve = New Clinic.Checkbox()
        Me.IS_Online_View = New Clinic.Checkbox()
        Me.ProfileDescription = New ERP.Tools.UC_TextBox()
        Me.Picture_Cate = New ERP.Tools.UC_Pic()
        Me.Status = New Clinic.Checkbox()
        Me.Code_Branch = New Clinic.UC_Branch()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 461)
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
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 455)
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
        Me.TabPage1.Size = New System.Drawing.Size(825, 413)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی مشاور"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Email)
        Me.GroupBox2.Controls.Add(Me.EduDegree)
        Me.GroupBox2.Controls.Add(Me.Mobile)
        Me.GroupBox2.Controls.Add(Me.Gender)
        Me.GroupBox2.Controls.Add(Me.Description)
        Me.GroupBox2.Controls.Add(Me.CSN)
        Me.GroupBox2.Controls.Add(Me.LastName)
        Me.GroupBox2.Controls.Add(Me.FirstName)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 396)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ExtraPrice)
        Me.GroupBox3.Controls.Add(Me.SessionPrice)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 302)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(813, 82)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "اطلاعات دستمزد"
        '
        'ExtraPrice
        '
        Me.ExtraPrice.BackColor = System.Drawing.Color.Empty
        Me.ExtraPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraPrice.Caption = "دستمزد هر 5 دقیقه اضافه:"
        Me.ExtraPrice.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ExtraPrice.IS_Validate = True
        Me.ExtraPrice.Label_Size = 190
        Me.ExtraPrice.Location = New System.Drawing.Point(3, 33)
        Me.ExtraPrice.Max_Len = 15
        Me.ExtraPrice.Name = "ExtraPrice"
        Me.ExtraPrice.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number_18_3
        Me.ExtraPrice.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ExtraPrice.Size = New System.Drawing.Size(400, 36)
        Me.ExtraPrice.TabIndex = 1
        Me.ExtraPrice.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.ExtraPrice.Text_Size = 210
        Me.ExtraPrice.Validate_Visible = True
        Me.ExtraPrice.Value = "0"
        '
        'SessionPrice
        '
        Me.SessionPrice.BackColor = System.Drawing.Color.Empty
        Me.SessionPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SessionPrice.Caption = "دستمزد هر جلسه:"
        Me.SessionPrice.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SessionPrice.IS_Validate = True
        Me.SessionPrice.Label_Size = 190
        Me.SessionPrice.Location = New System.Drawing.Point(410, 33)
        Me.SessionPrice.Max_Len = 15
        Me.SessionPrice.Name = "SessionPrice"
        Me.SessionPrice.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number_18_3
        Me.SessionPrice.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SessionPrice.Size = New System.Drawing.Size(400, 36)
        Me.SessionPrice.TabIndex = 0
        Me.SessionPrice.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.SessionPrice.Text_Size = 210
        Me.SessionPrice.Validate_Visible = True
        Me.SessionPrice.Value = "0"
        '
        'Email
        '
        Me.Email.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Email.BackColor = System.Drawing.Color.Empty
        Me.Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Email.Caption = "ایمیل:"
        Me.Email.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Email.Label_Size = 120
        Me.Email.Location = New System.Drawing.Point(6, 179)
        Me.Email.Max_Len = 50
        Me.Email.Name = "Email"
        Me.Email.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Email.Size = New System.Drawing.Size(807, 36)
        Me.Email.TabIndex = 6
        Me.Email.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.Email.Text_Size = 687
        Me.Email.Value = ""
        '
        'EduDegree
        '
        Me.EduDegree.BackColor = System.Drawing.Color.Empty
        Me.EduDegree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EduDegree.Caption = "مدرک تحصیلی:"
        Me.EduDegree.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.EduDegree.IS_Validate = True
        Me.EduDegree.Items.AddRange(New Object() {"1 - لیسانس", "2 - فوق لیسانس", "3 - دکتری تخصصی", "4 - دکتری حرفه ای"})
        Me.EduDegree.Label_Size = 120
        Me.EduDegree.Location = New System.Drawing.Point(6, 126)
        Me.EduDegree.Name = "EduDegree"
        Me.EduDegree.SelectedIndex = -1
        Me.EduDegree.Size = New System.Drawing.Size(400, 36)
        Me.EduDegree.TabIndex = 5
        Me.EduDegree.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.EduDegree.Text_Size = 280
        Me.EduDegree.Value = -1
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
        Me.Mobile.Location = New System.Drawing.Point(413, 77)
        Me.Mobile.Max_Len = 11
        Me.Mobile.Name = "Mobile"
        Me.Mobile.Noe_Text = ERP.Public.EMVC.V_Object.DataType.PhoneNumber
        Me.Mobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile.Size = New System.Drawing.Size(400, 36)
        Me.Mobile.TabIndex = 2
        Me.Mobile.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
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
        Me.Gender.Location = New System.Drawing.Point(6, 77)
        Me.Gender.Name = "Gender"
        Me.Gender.SelectedIndex = -1
        Me.Gender.Size = New System.Drawing.Size(400, 36)
        Me.Gender.TabIndex = 3
        Me.Gender.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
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
        Me.Description.Location = New System.Drawing.Point(6, 231)
        Me.Description.Max_Len = 2000
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 66)
        Me.Description.TabIndex = 7
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.Description.Text_Size = 687
        Me.Description.Value = ""
        '
        'CSN
        '
        Me.CSN.BackColor = System.Drawing.Color.Empty
        Me.CSN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSN.Caption = "شماره نظام:"
        Me.CSN.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CSN.Label_Size = 120
        Me.CSN.Location = New System.Drawing.Point(412, 126)
        Me.CSN.Max_Len = 20
        Me.CSN.Name = "CSN"
        Me.CSN.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.CSN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.CSN.Size = New System.Drawing.Size(401, 36)
        Me.CSN.TabIndex = 4
        Me.CSN.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.CSN.Text_Size = 281
        Me.CSN.Value = "0"
        '
        'LastName
        '
        Me.LastName.BackColor = System.Drawing.Color.Empty
        Me.LastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastName.Caption = "نام خانوادگی:"
        Me.LastName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LastName.IS_Validate = True
        Me.LastName.Label_Size = 120
        Me.LastName.Location = New System.Drawing.Point(6, 27)
        Me.LastName.Max_Len = 50
        Me.LastName.Name = "LastName"
        Me.LastName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LastName.Size = New System.Drawing.Size(400, 36)
        Me.LastName.TabIndex = 1
        Me.LastName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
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
        Me.FirstName.Location = New System.Drawing.Point(413, 27)
        Me.FirstName.Max_Len = 50
        Me.FirstName.Name = "FirstName"
        Me.FirstName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.FirstName.Size = New System.Drawing.Size(400, 36)
        Me.FirstName.TabIndex = 0
        Me.FirstName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.FirstName.Text_Size = 280
        Me.FirstName.Value = ""
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = My.MySettings.Default.Form_BackColor
        Me.TabPage2.Controls.Add(Me.IS_Waiting_List)
        Me.TabPage2.Controls.Add(Me.List_SL_Type)
        Me.TabPage2.Controls.Add(Me.IS_Online_Reserve)
        Me.TabPage2.Controls.Add(Me.IS_Online_View)
        Me.TabPage2.Controls.Add(Me.ProfileDescription)
        Me.TabPage2.Controls.Add(Me.Picture_Cate)
        Me.TabPage2.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Form_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 413)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "نوبت دهی آنلاین"
        '
        'IS_Waiting_List
        '
        Me.IS_Waiting_List.AutoSize = True
        Me.IS_Waiting_List.Location = New System.Drawing.Point(641, 105)
        Me.IS_Waiting_List.Name = "IS_Waiting_List"
        Me.IS_Waiting_List.Size = New System.Drawing.Size(175, 33)
        Me.IS_Waiting_List.TabIndex = 27
        Me.IS_Waiting_List.Text = "فعال بودن لیست انتظار"
        Me.IS_Waiting_List.UseVisualStyleBackColor = True
        Me.IS_Waiting_List.Value = CType(0, Short)
        '
        'List_SL_Type
        '
        Me.List_SL_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.List_SL_Type.Caption = "پذیرش:"
        Me.List_SL_Type.Child_Type = Clinic.Z_Models.MVC_Classes.Noe_Child.SL_Type
        Me.List_SL_Type.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_SL_Type.Label_Size = 105
        Me.List_SL_Type.Location = New System.Drawing.Point(419, 161)
        Me.List_SL_Type.Name = "List_SL_Type"
        Me.List_SL_Type.Size = New System.Drawing.Size(400, 36)
        Me.List_SL_Type.TabIndex = 26
        Me.List_SL_Type.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.List_SL_Type.Text_Size = 261
        Me.List_SL_Type.Value = Nothing
        '
        'IS_Online_Reserve
        '
        Me.IS_Online_Reserve.AutoSize = True
        Me.IS_Online_Reserve.Location = New System.Drawing.Point(641, 66)
        Me.IS_Online_Reserve.Name = "IS_Online_Reserve"
        Me.IS_Online_Reserve.Size = New System.Drawing.Size(175, 33)
        Me.IS_Online_Reserve.TabIndex = 25
        Me.IS_Online_Reserve.Text = "اجازه نوبت دهی آنلاین"
        Me.IS_Online_Reserve.UseVisualStyleBackColor = True
        Me.IS_Online_Reserve.Value = CType(0, Short)
        '
        'IS_Online_View
        '
        Me.IS_Online_View.AutoSize = True
        Me.IS_Online_View.Location = New System.Drawing.Point(627, 23)
        Me.IS_Online_View.Name = "IS_Online_View"
        Me.IS_Online_View.Size = New System.Drawing.Size(189, 33)
        Me.IS_Online_View.TabIndex = 24
        Me.IS_Online_View.Text = "مشاهده در لیست آنلاین"
        Me.IS_Online_View.UseVisualStyleBackColor = True
        Me.IS_Online_View.Value = CType(0, Short)
        '
        'ProfileDescription
        '
        Me.ProfileDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProfileDescription.BackColor = System.Drawing.Color.Empty
        Me.ProfileDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProfileDescription.Caption = "متن پروفایل:"
        Me.ProfileDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ProfileDescription.IS_NextFocus = False
        Me.ProfileDescription.Label_Size = 100
        Me.ProfileDescription.Location = New System.Drawing.Point(9, 207)
        Me.ProfileDescription.Max_Len = 5000
        Me.ProfileDescription.Name = "ProfileDescription"
        Me.ProfileDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ProfileDescription.Size = New System.Drawing.Size(807, 198)
        Me.ProfileDescription.TabIndex = 23
        Me.ProfileDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Text_Auto_Med
        Me.ProfileDescription.Text_Size = 707
        Me.ProfileDescription.Value = ""
        '
        'Picture_Cate
        '
        Me.Picture_Cate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture_Cate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.Picture_Cate.Image = Nothing
        Me.Picture_Cate.Location = New System.Drawing.Point(9, 9)
        Me.Picture_Cate.Name = "Picture_Cate"
        Me.Picture_Cate.Scan_Visible = True
        Me.Picture_Cate.Size = New System.Drawing.Size(247, 194)
        Me.Picture_Cate.TabIndex = 22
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
        Me.Status.Value = CType(1, Short)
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
        Me.Code_Branch.Value = 0R
        '
        'Form_C_Consultant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 532)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_C_Consultant"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Clinic.Checkbox
    Friend WithEvents FirstName As ERP.Tools.UC_TextBox
    Friend WithEvents LastName As ERP.Tools.UC_TextBox
    Friend WithEvents Gender As Clinic.UC_ComboBox
    Friend WithEvents Mobile As ERP.Tools.UC_TextBox
    Friend WithEvents CSN As ERP.Tools.UC_TextBox
    Friend WithEvents Picture_Cate As ERP.Tools.UC_Pic
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Branch As Clinic.UC_Branch
    Friend WithEvents EduDegree As Clinic.UC_ComboBox
    Friend WithEvents Email As ERP.Tools.UC_TextBox
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents ProfileDescription As ERP.Tools.UC_TextBox
    Friend WithEvents IS_Online_View As Clinic.Checkbox
    Friend WithEvents IS_Online_Reserve As Clinic.Checkbox
    Friend WithEvents ExtraPrice As ERP.Tools.UC_TextBox
    Friend WithEvents SessionPrice As ERP.Tools.UC_TextBox
    Friend WithEvents List_SL_Type As UC_SubChild_Multi
    Friend WithEvents IS_Waiting_List As Checkbox
End Class
End Namespace
