' Describes the branch settings table as a model built only in its constructor. Each property
' holds a V_Object made from a column name string, a display caption, a data type, a numeric
' argument and a view type. The inherited Z_ fields then name the table, its key, a caption
' expression, a form and a category. Nothing else runs, so the name strings passed here are the
' only link between each property and its column. The columns cover invoice options, discounts,
' sync timers and SMS settings.
Imports ERP.Public.EMVC

Public Class S_Setting_Branch
    Inherits MVC_Classes
    Public Property Code_S_Setting_Branch As V_Object
    Public Property IS_P_UNIQ As V_Object
    Public Property Code_Branch As V_Object
    Public Property OrderStatusId As V_Object
    Public Property IS_Discount_Order As V_Object
    Public Property TOP_COUNT As V_Object
    Public Property IS_Bon As V_Object
    Public Property ColleagueDiscount1 As V_Object
    Public Property ColleagueDiscount2 As V_Object
    Public Property Timer_Send As V_Object
    Public Property Timer_Recive As V_Object
    Public Property Status As V_Object
    Public Property Date_Create As V_Object
    Public Property Date_Update As V_Object
    Public Property Code_User As V_Object
    Public Property Save_Setting As V_Object
    Public Property SMS_Provider As V_Object
    Public Property SMS_LineNumber As V_Object
    Public Property SMS_User As V_Object
    Public Property SMS_Pass As V_Object
    Public Property IS_SMS_Reserve As V_Object
    Public Property SMS_Reservation As V_Object
    Public Property IS_SMS_RND As V_Object
    Public Property SMS_RND As V_Object
    Public Property IS_SMS_WEB As V_Object
    Public Property SMS_WEB As V_Object
    Public Property IS_SMS_ForPay As V_Object
    Public Property SMS_ForPay As V_Object


    Public Sub New()

        ' The key column is a V_Identity and is the only one here given List_View_Type.Both; every
        ' other column uses List.
        Code_S_Setting_Branch = New V_Object("Code_S_Setting_Branch", "کد", V_Object.DataType.V_Identity, 0, True, V_Object.List_View_Type.Both)
        IS_P_UNIQ = New V_Object("IS_P_UNIQ", "یکتا بودن کالا در فاکتور", V_Object.DataType.V_Bit, 0, False, V_Object.List_View_Type.List)
        ' This uses the second V_Object overload, which takes a Table_Type (here S_Branch) where
        ' the first takes a data type, and puts the data type last. A reader who swaps it for the
        ' shorter overload must reorder every argument.
        Code_Branch = New V_Object("Code_Branch", "کد کلینیک", True, Table_Type.S_Branch, V_Object.List_View_Type.List, True, V_Object.DataType.V_Integar)
        ' OrderStatusId is a V_Byte with 1 as its numeric argument, where the bit and money
        ' columns around it pass 0.
        OrderStatusId = New V_Object("OrderStatusId", "وضعیت فاکتور", V_Object.DataType.V_Byte, 1, False, V_Object.List_View_Type.List)
        IS_Discount_Order = New V_Object("IS_Discount_Order", "فعال بودن تخفیف فاکتور", V_Object.DataType.V_Bit, 0, False, V_Object.List_View_Type.List)
        TOP_COUNT = New V_Object("TOP_COUNT", "تعداد نمایش لیست", V_Object.DataType.V_Int, 0, False, V_Object.List_View_Type.List)
        IS_Bon = New V_Object("IS_Bon", "فعال بودن بن", V_Object.DataType.V_Bit, 0, False, V_Object.List_View_Type.List)
        ColleagueDiscount1 = New V_Object("ColleagueDiscount1", "تخفیف همکاری ساده", V_Object.DataType.V_Money, 0, False, V_Object.List_View_Type.List)
        ColleagueDiscount2 = New V_Object("ColleagueDiscount2", "تخفیف همکار ویژه", V_Object.DataType.V_Money, 0, False, V_Object.List_View_Type.List)
        Timer_Send = New V_Object("Timer_Send", "سینک ارسال", V_Object.DataType.V_Int, 0, False, V_Object.List_View_Type.List)
        Timer_Recive = New V_Object("Timer_Recive", "سینک دریافت", V_Object.DataType.V_Int, 0, False, V_Object.List_View_Type.List)
        Status = New V_Object("Status", "وضعیت", V_Object.DataType.V_Int, 0, True, V_Object.List_View_Type.List)
        Date_Create = New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.V_Date, 0, True, V_Object.List_View_Type.List)
        Date_Update = New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.V_Date, 0, True, V_Object.List_View_Type.List)
        ' Code_User uses the same overload aimed at S_User_Setting, but passes False as its sixth
        ' argument where Code_Branch passes True, so the two references are not set up alike.
        Code_User = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.List, False, V_Object.DataType.V_Integar)
        ' From here down, the caption repeats the column name, so these columns carry no separate
        ' display text.
        Save_Setting = New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.List)
        SMS_Provider = New V_Object("SMS_Provider", "SMS_Provider", V_Object.DataType.V_Int, 1, True, V_Object.List_View_Type.List)
        SMS_LineNumber = New V_Object("SMS_LineNumber", "SMS_LineNumber", V_Object.DataType.V_String, 20, False, V_Object.List_View_Type.List)
        SMS_User = New V_Object("SMS_User", "SMS_User", V_Object.DataType.V_String, 20, False, V_Object.List_View_Type.List)
        SMS_Pass = New V_Object("SMS_Pass", "SMS_Pass", V_Object.DataType.V_String, 100, False, V_Object.List_View_Type.List)
        ' Each IS_SMS_ bit column is followed by a text column with 500 as its numeric argument.
        ' Renaming one of them means changing both the property and the name string passed to it,
        ' since the string is what ties it to the column.
        IS_SMS_Reserve = New V_Object("IS_SMS_Reserve", "IS_SMS_Reserve", V_Object.DataType.V_Bit, 0, True, V_Object.List_View_Type.List)
        SMS_Reservation = New V_Object("SMS_Reservation", "SMS_Reservation", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.List)
        IS_SMS_RND = New V_Object("IS_SMS_RND", "IS_SMS_RND", V_Object.DataType.V_Bit, 0, True, V_Object.List_View_Type.List)
        SMS_RND = New V_Object("SMS_RND", "SMS_RND", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.List)
        IS_SMS_WEB = New V_Object("IS_SMS_WEB", "IS_SMS_WEB", V_Object.DataType.V_Bit, 0, True, V_Object.List_View_Type.List)
        SMS_WEB = New V_Object("SMS_WEB", "SMS_WEB", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.List)
        IS_SMS_ForPay = New V_Object("IS_SMS_ForPay", "IS_SMS_ForPay", V_Object.DataType.V_Bit, 0, True, V_Object.List_View_Type.List)
        SMS_ForPay = New V_Object("SMS_ForPay", "SMS_ForPay", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.List)

        ' The Z_ fields come after the columns. Z_Name_PK must match the name string of the
        ' identity column built above.
        Z_Type = Table_Type.S_Setting_Branch
        Z_Caption = "تنظیمات شعبه"
        Z_Name_Table = "S_Setting_Branch"
        Z_Name_PK = "Code_S_Setting_Branch"
        ' This is an expression, a quoted prefix and ltrim of the key column, not a column name. It
        ' stays valid only while the key is named Code_S_Setting_Branch.
        Z_Name_Caption = "'تنظیمات ' + ltrim(Code_S_Setting_Branch)"
        Z_Name_Form = "Form_S_Setting"
        Z_Category = Category.Setting
        IS_UserList = False

    End Sub
End Class
