' Describes the consulting-session items table to the MVC_Classes base. The constructor fills the
' inherited table, key, caption and form settings. It then builds one V_Object for each column,
' named the same as its property.
Imports ERP.Public
Imports ERP.Public.EMVC
Public Class C_Session_Items
	Inherits MVC_Classes 
	
    Public Property ID_Session As V_Object
    Public Property Code_Session As V_Object
    Public Property Code_SL_Problems As V_Object
    Public Property Code_SL_Disorders As V_Object
    Public Sub New()
        Z_Type = Table_Type.C_Session_Items
        Z_Caption = "جلسه مشاوره"
        Z_Name_Table = "C_Session_Items"
        Z_Name_PK = "ID_Session"
        ' This caption is not a bare column name, unlike the other tables. It is an SQL-style
        ' expression that joins a quoted literal with the left-trimmed Code_Session, so it depends
        ' on that column existing in the table.
        Z_Name_Caption = "'جلسه ' + Ltrim(Code_Session) "
        Z_Name_Form = "Form_C_Session"

        ID_Session = New V_Object("ID_Session", "کد")
        Code_Session = New V_Object("Code_Session", "کد جلسه", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List, _max_Length:=170 , _TypeObject:=EMVC.V_Object.DataType.NVarChar)
        Code_SL_Problems = New V_Object("Code_SL_Problems", "مشکل", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_View, _Noe_Child:=Noe_Child.SL_Problems)
        Code_SL_Disorders = New V_Object("Code_SL_Disorders", "اختلال", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_View, _Noe_Child:=Noe_Child.SL_Disorders)  

        Me.IS_UserList = False
		Z_Category = Category.Clinic
    End Sub
End Class
