' Describes the workshop (class) table to the MVC_Classes framework. The constructor sets the
' table, key, caption, form and category metadata, and each V_Object property maps one column to
' its caption, type and list-view role. Unlike C_Waiting_List, the constructor does not set
' IS_Identity, so that flag keeps the base-class value.
Imports ERP.Public
Imports ERP.Public.EMVC
Public Class C_Workshop : Inherits MVC_Classes
    Public Sub New()
        Z_Type = Table_Type.C_Workshop
        Z_Caption = "برگزاری کلاس"
        Z_Name_Table = "C_Workshop"
        Z_Name_PK = "Code_Workshop"
        Z_Name_Caption = "Name_Workshop"
        Z_Name_Form = "Form_C_Workshop"
        Z_Category = Category.Clinic
    End Sub

    ''' <summary>
    ''' Code_Workshop is the key named in Z_Name_PK. C_Workshop_Items refers back to this table
    ''' through Table_Type.C_Workshop.
    ''' </summary>
    Property Code_Workshop As New V_Object("Code_Workshop", "کد کلاس", V_Object.DataType.V_Decimal, 0, True, V_Object.List_View_Type.Normal)
    Property Name_Workshop As New V_Object("Name_Workshop", "عنوان کلاس", V_Object.DataType.V_String, 100, False, V_Object.List_View_Type.Normal)
    Property Date_Workshop As New V_Object("Date_Workshop", "تاریخ ثبت", V_Object.DataType.V_Date, 10, True, V_Object.List_View_Type.Normal)
    Property Code_Consultant As New V_Object("Code_Consultant", "کد مدرس", True, Table_Type.C_Consultant, V_Object.List_View_Type.Primary_Key, True, V_Object.DataType.V_Varchar)

    ''' <summary>
    ''' This uses the same correlated-subquery pattern as in C_Waiting_List. The teacher's last name
    ''' is looked up from C_Consultant under the alias F2 by matching Code_Consultant.
    ''' Code_Consultant must therefore stay declared above this property, so that its DB_Name exists
    ''' when the initializers run.
    ''' </summary>
    Property Name_Consultant As New V_Object($"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})", "مدرس", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Speciall_1)
    Property Code_SL_Workshop As New V_Object("Code_SL_Workshop", "نوع کلاس", True, Noe_Child.SL_Workshop, V_Object.List_View_Type.Normal)
    Property Start_Time As New V_Object("Start_Time", "ساعت شروع", V_Object.DataType.V_Time, 0, True, V_Object.List_View_Type.Primary_Key)
    Property ElapsedTime As New V_Object("ElapsedTime", "تعداد جلسات", V_Object.DataType.V_TinyINT, 1, True, V_Object.List_View_Type.Normal)
    Property PriceWorkshop As New V_Object("PriceWorkshop", "مبلغ شهریه", V_Object.DataType.V_Money, 0, True, V_Object.List_View_Type.Normal)
    Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.Primary_Key)
    ''' <summary>
    ''' NEWID_Reserv uses the two-argument V_Object constructor. It gives only the column name and
    ''' an identical caption, with no type, size or view settings. C_Workshop_Items declares the
    ''' same column.
    ''' </summary>
    Property NEWID_Reserv As New EMVC.V_Object("NEWID_Reserv", "NEWID_Reserv")

    Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.V_TinyINT, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.V_Time, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.V_Time, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Primary_Key, False, V_Object.DataType.V_Varchar)
    Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Primary_Key)
    Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Primary_Key, True, V_Object.DataType.V_Varchar)

End Class
