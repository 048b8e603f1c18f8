' Describes the stored-picture table under the Setting category and builds the command texts that
' call its save and load stored procedures. The constructor turns IS_UserList off and IS_Identity
' on. Both functions read each column's DB_Name, so renaming a column descriptor changes the
' parameter names they emit.
Imports ERP.Public.EMVC

Public Class S_Picture
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.S_Picture
        Z_Caption = "تصاویر"
        Z_Name_Table = "S_Picture"
        Z_Name_PK = "Code_S_Picture"
        Z_Name_Caption = "Name_S_Picture"
        Z_Name_Form = "frm_S_Picture"
        Z_Category = Category.Setting
        IS_UserList = False
        IS_Identity = True
    End Sub

    Public Property Code_S_Picture As New V_Object("Code_S_Picture", "کد", V_Object.DataType.Int, 0, False, V_Object.List_View_Type.Show)
    Public Property PictureData As New V_Object("PictureData", "PictureData", V_Object.DataType.Blob, 20000, False, V_Object.List_View_Type.Hide)

    Public Property Name_S_Picture As New V_Object("Name_S_Picture", "نام سئو", V_Object.DataType.Str, 100, False, V_Object.List_View_Type.Show)
    Public Property MimeType As New V_Object("MimeType", "نوع فایل", V_Object.DataType.Str, 20, False, V_Object.List_View_Type.Show)
    Public Property TitleAttribute As New V_Object("TitleAttribute", "تیتر", V_Object.DataType.Str, 200, False, V_Object.List_View_Type.Show)
    Public Property AltAttribute As New V_Object("AltAttribute", "توضیحات", V_Object.DataType.Str, 20000, False, V_Object.List_View_Type.Show)

    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)

    Function SP_Picture_Save() As String
        ' T-SQL passes variables in text like this by position, so their order must match the
        ' procedure's parameter list. The caller must bind values under these same names, and
        ' Date_Update is not passed.
        Return "dbo.SP_Picture_Save @" & Code_S_Picture.DB_Name _
                       & ",@" & PictureData.DB_Name _
                       & " ,@" & Name_S_Picture.DB_Name _
                       & " ,@" & MimeType.DB_Name _
                                  & " ,@" & TitleAttribute.DB_Name _
                       & ",@" & AltAttribute.DB_Name _
                        & " "
    End Function

    Function SP_Picture_Load() As String
        ' Passes only the key, so the caller binds a value for the Code_S_Picture parameter alone.
        Return "dbo.SP_Picture_Load @" & Code_S_Picture.DB_Name
    End Function
End Class
