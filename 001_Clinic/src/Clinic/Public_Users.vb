' Adapts the ERP user and control base classes to the clinic. Public_Users turns an encrypted
' access string into per-form permission records: Load_ENC stores the decrypted entries in
' Z_ENC_Acces, Load_Form_Class builds Z_Form_Access from them, and Check_User_Access looks a form
' up in that list. The control subclasses only apply colours from the application settings when
' they are constructed.
Imports Clinic.Z_Models
Namespace Clinic
Public Class Public_Users
    Inherits ERP.Tools.Public_Users
    Enum Enum_Level_User
        Level1 = 1
        Level2 = 2
        Level3 = 3
        Level4 = 4
    End Enum
    Public Property Sub_Access As New Sub_Access_Class
    ''' <summary>
    ''' Returns the first Z_Form_Access entry whose Name equals the form's Z_Name_Form, or Nothing
    ''' when there is none.
    ''' </summary>
    Overloads Function Check_User_Access(xCls_Object As ERP.Public.EMVC) As Form_Access
        Dim i As Integer
        For i = 0 To Z_Form_Access.Count - 1
            If Z_Form_Access(i).Name = xCls_Object.Z_Name_Form Then Return Z_Form_Access(i)
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Empty input or an empty decryption result leaves Z_ENC_Acces unchanged.
    ''' </summary>
    Overloads Sub Load_ENC(En_C As String, User_Hash As String)
        If En_C = vbNullString Then Exit Sub
        Dim Out_Access As String = ERP.Public.Public_Main.PM_DecryptStr(En_C, User_Hash)
        If Out_Access = vbNullString Then Exit Sub
        Z_ENC_Acces = Out_Access.Split(","c)
    End Sub
    Overloads Sub Load_Form_Class()
        Dim Cnt As Integer, xCls_MVC As New Clinic.Z_Models.MVC_Classes
        Try
            ' Adds one record for each Category value first, and no permission flags are set for
            ' these.
            For Each c As MVC_Classes.Category In System.Enum.GetValues(GetType(MVC_Classes.Category))
                Dim xTyp_int As Integer = CInt(c) : Z_Form_Access.Add(New Form_Access(xTyp_int, c.ToString, xCls_MVC.Get_Category(c), CType(xTyp_int, ERP.Public.EMVC.Category))) : Cnt += 1
            Next
            For Each p As MVC_Classes.Table_Type In System.Enum.GetValues(GetType(MVC_Classes.Table_Type))
                xCls_MVC = Mdl_Public.Load_Class(p)
                If xCls_MVC IsNot Nothing AndAlso xCls_MVC.IS_UserList Then
                    Dim tmp_access As New Form_Access(xCls_MVC.Z_Type, xCls_MVC.Z_Name_Form, xCls_MVC.Z_Caption, xCls_MVC.Z_Category)
                    ' Only four-character entries whose last three characters equal the class's
                    ' Z_Type count, and the first digit picks the permission. For example, "2005"
                    ' sets IS_New for the class with Z_Type "005". Several entries for one class
                    ' combine.
                    For Cnt = 0 To Z_ENC_Acces.Length - 1
                        If Len(Z_ENC_Acces(Cnt)) <> 4 OrElse Right(Z_ENC_Acces(Cnt), 3) <> xCls_MVC.Z_Type Then Continue For
                        If Left(Z_ENC_Acces(Cnt), 1) = "1" Then tmp_access.IS_List = True
                        If Left(Z_ENC_Acces(Cnt), 1) = "2" Then tmp_access.IS_New = True
                        If Left(Z_ENC_Acces(Cnt), 1) = "3" Then tmp_access.IS_Edit = True
                        If Left(Z_ENC_Acces(Cnt), 1) = "4" Then tmp_access.IS_Delete = True
                        If Left(Z_ENC_Acces(Cnt), 1) = "5" Then tmp_access.IS_Print = True
                    Next
                    Z_Form_Access.Add(tmp_access)
                End If
                Cnt += 1
            Next
        Catch ex As Exception
            ' Any exception stops loading and shows the message together with the table name of
            ' the class loaded last.
            MsgBox(ex.Message & xCls_MVC.Z_Name_Table)
        End Try
    End Sub

End Class
Public Class Button
    Inherits ERP.Tools.Button
    Sub New()
        MyBase.BackColor = My.Settings.Cmd_BackColor
    End Sub
End Class
Public Class Checkbox
    Inherits ERP.Tools.Checkbox
End Class
Public Class UC_ComboBox
    Inherits ERP.Tools.UC_ComboBox
End Class
Public Class Form_Save
    Inherits ERP.Tools.Form_Save
    Sub New()
        MyBase.BackColor = My.Settings.Form_BackColor
        MyBase.CmdExit.BackColor = My.Settings.Cmd_BackColor
        MyBase.CmdSave.BackColor = My.Settings.Cmd_BackColor
    End Sub
End Class
End Namespace
