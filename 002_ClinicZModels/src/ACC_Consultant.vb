Imports ERP.Public.EMVC

''' <summary>
''' Consultants' account. Only its table number is known: Load_Class names it, and no table, view
''' or form of it exists, so it holds no columns and stays out of the permission list.
''' </summary>
Public Class ACC_Consultant
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.ACC_Consultant
        Z_Caption = "حساب مشاور"
        Z_Name_Table = "ACC_Consultant"
        IS_UserList = False
        Z_Category = Category.ACC
    End Sub
End Class
