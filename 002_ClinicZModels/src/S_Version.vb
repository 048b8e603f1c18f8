Imports ERP.Public.EMVC.V_Object
Imports ERP.Public.EMVC

''' <summary>
''' Maps the software version table. Each row has a name and a flag marking the version as critical.
''' </summary>
Public Class S_Version
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.S_Version
        Z_Caption = "نسخه نرم افزار"
        Z_Name_Table = "S_Version"
        Z_Name_PK = "Code_Version"
        Z_Name_Caption = "Name_Version"
        Z_Name_Form = "Form_S_Version"
        Z_Category = Category.Setting

        IS_UserList = False
        ' The database generates Code_Version, so new rows do not supply it.
        IS_Identity = True
    End Sub
    Public Property Code_Version() As New V_Object("Code_Version", "کد", DataType.Z_Int, , True)
    Public Property Name_Version() As New V_Object("Name_Version", "نسخه", DataType.Z_Nvarchar, 20, True)
    ''' <summary>
    ''' A bit column, so the flag holds only 0 or 1.
    ''' </summary>
    Public Property ISCritical() As New V_Object("ISCritical", "مهم", DataType.Z_bit, 0, True)
    Public Property Date_Update() As New V_Object("Date_Update", "آخرین تغییرات", DataType.Z_DateTime, , True, List_View_Type.Tanzimat_UserList)
End Class
