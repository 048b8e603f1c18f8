' Describes the sent-SMS table to the MVC_Classes base. The constructor sets the inherited table
' name, key, caption column and form name. It then creates a V_Object for each column, named the
' same as its property. Code_Send_OK is both the key and the caption, so each record is labelled
' by its own key value. The flags at the end mark the table as identity-keyed and editable.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class SMS_Send_OK
	Inherits MVC_Classes

	Public Property Code_Send_OK As V_Object
	Public Property Refrence As V_Object
	Public Property Mobile As V_Object
	Public Property Message As V_Object
	Public Property Code_Branch As V_Object
	Public Property Status As V_Object
	Public Property Date_Create As V_Object
	Public Property Code_User As V_Object
	Public Property Save_Setting As V_Object

    Public Sub New()
        Z_Type = Table_Type.SMS_Send_OK
        Z_Caption = "پیامک ارسالی"
        Z_Name_Table = "SMS_Send_OK"
        Z_Name_PK = "Code_Send_OK"
        Z_Name_Caption = "Code_Send_OK"
        Z_Name_Form = "frm_SMS_Send_OK"

        Code_Send_OK = New V_Object("Code_Send_OK", "کد ارسال", EMVC.V_Object.DataType.Int)
        Refrence = New V_Object("Refrence", "کد رهگیری", EMVC.V_Object.DataType.NVarChar)
        Mobile = New V_Object("Mobile", "همراه", EMVC.V_Object.DataType.Bigint)
        Message = New V_Object("Message", "متن", EMVC.V_Object.DataType.String, 1000)
        ' Code_Branch and Code_User are the only columns here built with _is_require:=False. Both
        ' are NVarChar and each has its own length limit.
        Code_Branch = New V_Object("Code_Branch", "کد فروشگاه", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List, _max_Length:=101, _is_require:=False, _TypeObject:=EMVC.V_Object.DataType.NVarChar)
        ' Status, Date_Create, Code_User and Save_Setting all use Only_List. In S_Branch the same
        ' columns use Only_Show.
        Status = New V_Object("Status", "وضعیت", EMVC.V_Object.DataType.CharOneCapture, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List)
        Date_Create = New V_Object("Date_Create", "تاریخ ثبت اولیه", EMVC.V_Object.DataType.DateType, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List)
        Code_User = New V_Object("Code_User", "کد کاربر", _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List, _max_Length:=110, _is_require:=False, _TypeObject:=EMVC.V_Object.DataType.NVarChar)
        Save_Setting = New V_Object("Save_Setting", "Save_Setting", EMVC.V_Object.DataType.String, 50, _lst_View_Type:=EMVC.V_Object.List_View_Type.Only_List)


        Me.IS_Identity = True
        Me.IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
