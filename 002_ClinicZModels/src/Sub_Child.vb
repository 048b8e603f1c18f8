' Describes the SUB_Child table to the MVC_Classes base. The constructor sets the table and form
' names, with ID_SC as the key and Name_SC as the caption. It then builds one V_Object for each
' column under its property name.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class Sub_Child
	Inherits MVC_Classes
	
    Public Property ID_SC As V_Object
    Public Property Code_SC As V_Object
    Public Property Noe_SC As V_Object
    Public Property Name_SC As V_Object
    Public Property xID As V_Object




    Public Sub New()
        Z_Type = Table_Type.Sub_Child
        Z_Caption = "اطلاعات"
        Z_Name_Table = "SUB_Child"
        Z_Name_PK = "ID_SC"
        Z_Name_Caption = "Name_SC"
        Z_Name_Form = "form_SUB_Child"

        ID_SC = New V_Object("ID_SC", "شناسه", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)
        ' ID_SC is the key, while Code_SC is a separate Int column.
        Code_SC = New V_Object("Code_SC", "کد", EMVC.V_Object.DataType.Int)
        Noe_SC = New V_Object("Noe_SC", "نوع", EMVC.V_Object.DataType.CharOneCapture, 1, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)
        Name_SC = New V_Object("Name_SC", "عنوان", EMVC.V_Object.DataType.String, 50)
        ' xID is the only column here created with All_Hide.
        xID = New V_Object("xID", "xID", EMVC.V_Object.DataType.String, 50, _lst_View_Type:=EMVC.V_Object.List_View_Type.All_Hide)

        Z_Category = Category.Setting

        Me.IS_UserList = False
    End Sub

End Class
