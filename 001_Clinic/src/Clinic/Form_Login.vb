Imports Clinic.Z_Models
Namespace Clinic
''' <summary>
''' Sign-in dialog: the password is checked against S_User_Setting.ID_S through Get_Hash, then
''' E_Users gets the user's code and access list. DialogResult is OK only after a valid sign-in.
''' </summary>
Public Class Form_Login
    Inherits Form
    Friend WithEvents txt_User As New TextBox With {.Location = New Point(110, 15), .Width = 170}
    Friend WithEvents txt_Pass As New TextBox With {.Location = New Point(110, 45), .Width = 170, .PasswordChar = "*"c}
    Friend WithEvents Cmd_OK As New Button With {.Text = "ورود", .Location = New Point(110, 105), .Width = 80}
    Friend WithEvents Cmd_Cancel As New Button With {.Text = "انصراف", .Location = New Point(200, 105), .Width = 80, .DialogResult = DialogResult.Cancel}
    Friend lbl_Error As New Label With {.Location = New Point(15, 78), .Size = New Size(270, 20), .ForeColor = Color.Red}

    Sub New()
        Text = "ورود به برنامه"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 145)
        MaximizeBox = False : MinimizeBox = False
        Controls.AddRange({New Label With {.Text = "نام کاربری:", .Location = New Point(15, 18), .AutoSize = True}, txt_User,
                           New Label With {.Text = "رمز عبور:", .Location = New Point(15, 48), .AutoSize = True}, txt_Pass, lbl_Error, Cmd_OK, Cmd_Cancel})
        AcceptButton = Cmd_OK : CancelButton = Cmd_Cancel
    End Sub

    Private Sub Cmd_OK_Click(sender As Object, e As EventArgs) Handles Cmd_OK.Click
        If Sign_In(txt_User.Text.Trim, txt_Pass.Text) Then
            DialogResult = DialogResult.OK
        Else
            lbl_Error.Text = "نام کاربری یا رمز عبور اشتباه است"
            txt_Pass.Clear() : txt_Pass.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ID_S holds Get_Hash of the password (SHA1 of Pass and the password); Pass is the salt that
    ''' User_Hash also uses as the key of the access list En_C.
    ''' </summary>
    Public Shared Function Sign_In(User_Name As String, Password As String) As Boolean
        Dim xPA As New ERP.Data.Data_ParametrCollection
        xPA.Add("@User_Name", SqlDbType.NVarChar, User_Name, False, 50)
        Dim Code As Object = Data_Find_Data_PR("SELECT Code_User FROM S_User_Setting WHERE User_Name = @User_Name", xPA, Nothing)
        If Code Is Nothing OrElse IsDBNull(Code) Then Return False
        Dim xUser As New S_User_Setting
        If Not Data_Get(xUser, CDbl(Code)) Then Return False
        If xUser.Get_Hash(Password) <> CStr(xUser.ID_S.Value_NotNull) Then Return False
        E_Users.Code_User = Code
        E_Users.Load_ENC(CStr(xUser.En_C.Value_NotNull), xUser.User_Hash(False))
        E_Users.Load_Form_Class()
        Return True
    End Function
End Class
End Namespace
