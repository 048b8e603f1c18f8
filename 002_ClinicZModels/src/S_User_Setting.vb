Imports ERP.Public.EMVC.V_Object
Imports ERP.Public.EMVC

''' <summary>
''' Describes the user table to the shared MVC base: the constructor fills in table metadata, each
''' property binds one column through a V_Object, and the functions below build and check password
''' hashes from the Pass and ID_S columns.
''' </summary>
Public Class S_User_Setting
    Inherits MVC_Classes

Public Sub New()
    Z_Type = Table_Type.S_User_Setting
    Z_Caption = "کاربران"
    Z_Name_Table = "S_User_Setting"
    Z_Name_PK = "Code_User"
    ' The caption is an SQL expression rather than a column name, so a user shows as first name, a
    ' space, then last name.
    Z_Name_Caption = "Name_User + ' ' + Fame_User"
    Z_Name_Form = "Form_S_User_Setting"
    ' Code_User is not generated by the database, so the caller must supply the key value before
    ' saving.
    IS_Identity = False
    Z_Category = Category.Setting
    IS_SMS = True
    IS_EMail = True
    IS_Print = False
    IS_VOIP = True
End Sub
    Public Property Code_User() As New V_Object("Code_User", "کد کاربر", DataType.Z_Int, , True)
    Public Property GUID_User() As New V_Object("GUID_User", "شناسه کاربر", DataType.Z_UniqueIdentifier, , , List_View_Type.Tanzimat_UserList)
    Public Property User_Name() As New V_Object("User_Name", "نام ورود", DataType.Z_Nvarchar, 50, True)
    Public Property Name_User() As New V_Object("Name_User", "نام کاربر", DataType.Z_Nvarchar, 50, ,)
    Public Property Fame_User() As New V_Object("Fame_User", "نام خانوادگی", DataType.Z_Nvarchar, 50, True)
    Public Property Internal_User() As New V_Object("Internal_User", "داخلی", DataType.Z_Int_null_able, , ,)
    Public Property Email_User() As New V_Object("Email_User", "آدرس ایمیل", DataType.Z_Nvarchar, 50, , List_View_Type.Tanzimat_UserList)
    Public Property Mobile_User() As New V_Object("Mobile_User", "همراه", DataType.Z_Phon, , ,)
    Public Property Pass() As New V_Object("Pass", "Pass", DataType.Z_Nvarchar, 250, True, List_View_Type.List_view_Hide)
    ''' <summary>
    ''' ID_S holds the stored hash that Get_SQL_Hash compares against; its name is also used as the
    ''' query parameter name there.
    ''' </summary>
    Public Property ID_S() As New V_Object("ID_S", "ID_S", DataType.Z_Nvarchar, 400, True, List_View_Type.List_view_Hide)
    Public Property En_C() As New V_Object("En_C", "En_C", DataType.Z_Nvarchar, 10000, True, List_View_Type.List_view_Hide)
    Public Property En_A() As New V_Object("En_A", "En_A", DataType.Z_Nvarchar, 10000, True, List_View_Type.List_view_Hide)
    Public Property PLW() As New V_Object("PLW", "PLW", DataType.Z_Nvarchar, 500, True, List_View_Type.List_view_Hide)
    Public Property LVU() As New V_Object("LVU", "LVU", DataType.Z_Nvarchar, 200, True, List_View_Type.List_view_Hide)
    Public Property Code_Cashier() As New V_Object("Code_Cashier", "کد صندوق", False, Table_Type.ACC_Cashier)
    Public Property Level_U() As New V_Object("Level_U", "Level_U", DataType.Z_TinyInt, , True, List_View_Type.List_view_Hide)
    Public Property Status() As New V_Object("Status", "وضعیت", DataType.Z_TinyInt, , True, List_View_Type.Tanzimat_UserList)
    Public Property Code_User_Save() As New V_Object("Code_User_Save", "کد کاربر ذخیره کننده", True, Table_Type.S_User_Setting, List_View_Type.Tanzimat_UserList)
    Public Property Code_Branch() As New V_Object("Code_Branch", "کد کلینیک", True, Table_Type.S_Branch, List_View_Type.Tanzimat_UserList)
    Public Property Date_Update() As New V_Object("Date_Update", "آخرین تغییرات", DataType.Z_DateTime, , True, List_View_Type.Tanzimat_UserList)
    Public Property Date_Create() As New V_Object("Date_Create", "تاریخ ثبت اولیه", DataType.Z_DateTime, , True, List_View_Type.Tanzimat_UserList)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", DataType.Z_Nvarchar, 50, True, List_View_Type.Tanzimat_UserList)


    ''' <summary>
    ''' When IS_New is true, this replaces Pass with a fresh upper-case GUID before building the
    ''' result, so it must run before the record is saved. With false, the existing Pass is reused.
    ''' The result is Code_User followed directly by Pass, with no separator.
    ''' </summary>
    Public Function User_Hash(ByVal IS_New As Boolean) As String
        If IS_New = True Then
            Me.Pass.Value = Guid.NewGuid.ToString.ToUpper
        End If
        User_Hash = Me.Code_User.Value & Me.Pass.Value
    End Function

    Public Function New_GUID() As String
        Return Guid.NewGuid.ToString.ToUpper
    End Function

    ''' <summary>
    ''' Hashes the stored Pass followed by the given text, using SHA-1 over ASCII bytes. SHA-1
    ''' yields 20 bytes, so the result is always 40 upper-case hex characters.
    ''' </summary>
    Public Function Get_Hash(ByVal String_provider As String) As String
        Dim sha1Hasher As System.Security.Cryptography.SHA1CryptoServiceProvider = New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim hashedDataBytes As Byte() = sha1Hasher.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Me.Pass.Value & String_provider))
        Dim hashedPassword As System.Text.StringBuilder = New System.Text.StringBuilder()
        For Each b In hashedDataBytes
            ' "x2" gives two hex digits per byte, padding small values with a zero. For example,
            ' byte 10 becomes "0a", and the final ToUpper turns it into "0A".
            hashedPassword.Append(b.ToString("x2").ToLower())
        Next
        Get_Hash = hashedPassword.ToString.ToUpper

    End Function

    Public Function Get_SQL_Hash() As String
        Get_SQL_Hash = " AND UPPER(SUBSTRING(master.dbo.fn_varbintohexstr(HashBytes('SHA1'," & Me.Pass.DB_Name & " + @" & Me.ID_S.DB_Name & ")),3,500)) = " & Me.ID_S.DB_Name & " "
    End Function


End Class
