' Describes the clinic branch table to the MVC_Classes base. The constructor sets the inherited
' table and form names, with Code_Branch as the key and Name_Branch as the caption. It then
' creates a V_Object for each column under its property name. Code_Branch also appears as a column
' name in SMS_Send_OK.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class S_Branch
	Inherits MVC_Classes


	Public Property Code_Branch As V_Object
	Public Property Name_Branch As V_Object
	Public Property Status As V_Object
	Public Property Date_Create As V_Object
	Public Property Date_Update As V_Object
	Public Property Code_User As V_Object
	Public Property Save_Setting As V_Object


    Public Sub New()
        Z_Type = Table_Type.S_Branch
        Z_Caption = "کلینیک"
        Z_Name_Table = "S_Branch"
        Z_Name_PK = "Code_Branch"
        Z_Name_Caption = "Name_Branch"
        Z_Name_Form = "frm_S_Branch"

        Code_Branch = New V_Object("Code_Branch", "کد کلینیک", EMVC.V_Object.DataType.Int)
        Name_Branch = New V_Object("Name_Branch", "نام کلینیک", EMVC.V_Object.DataType.String, 50)
        ' Status, the two dates, Code_User and Save_Setting all use Only_Show, where SMS_Send_OK
        ' declares the same columns with Only_List.
        Status = New V_Object("Status", "وضعیت", EMVC.V_Object.DataType.CharOneCapture, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)
        Date_Create = New V_Object("Date_Create", "تاریخ ثبت اولیه", EMVC.V_Object.DataType.DateType, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)
        Date_Update = New V_Object("Date_Update", "آخرین تغییرات", EMVC.V_Object.DataType.DateType, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)
        ' Code_User is required here, while the same column in SMS_Send_OK is built with
        ' _is_require:=False.
        Code_User = New V_Object("Code_User", "کد کاربر", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show, _max_Length:=110, _is_require:=True, _TypeObject:=EMVC.V_Object.DataType.NVarChar)
        Save_Setting = New V_Object("Save_Setting", "Save_Setting", EMVC.V_Object.DataType.String, 50, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_Show)


        Z_Category = Category.Setting
        Me.IS_Identity = True
    End Sub

End Class
