' Describes the POS payment receipt table to the shared MVC_Classes framework. The constructor
' fills the inherited Z_ settings: table, key, caption expression, form and category. Each
' property is a V_Object column descriptor carrying the database name, Persian caption, data type
' and list view type. Reservation, session, POS, user and branch codes refer to other tables
' through a Table_Type. VB runs these property initializers in declaration order, before the
' constructor body sets the Z_ values.
Imports ERP.Public.EMVC
Public Class ACC_Payment_Pos
    Inherits MVC_Classes
    Sub New()
        Z_Type = Table_Type.ACC_Payment_Pos
        Z_Caption = "رسید پرداخت POS"
        Z_Name_Table = "ACC_Payment_Pos"
        Z_Name_PK = "Code_Payment_Pos"
        ' This is an SQL expression for the display caption. LTRIM turns the integer key into
        ' text, so the + joins two strings instead of making SQL Server convert the prefix to a
        ' number; code 42 becomes the prefix followed by 42.
        Z_Name_Caption = "'رسید شماره ' + Ltrim(Code_Payment_Pos)"
        Z_Name_Form = "frm_ACC_Payment_Pos"
        IS_Identity = True

        Z_Category = Category.ACC
    End Sub
    Public Property Code_Payment_Pos As New V_Object("Code_Payment_Pos", "کد رسید پرداخت", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Main_Show)
    Public Property NEWID_Reserv As New V_Object("NEWID_Reserv", "NEWID_Reserv", V_Object.DataType.GUID, 0, False, V_Object.List_View_Type.Property_Show)
    Public Property Date_Payment_Pos As New V_Object("Date_Payment_Pos", "تاریخ", V_Object.DataType.Date_, 0, True, V_Object.List_View_Type.Main_Show)
    Public Property Price As New V_Object("Price", "مبلغ", V_Object.DataType.Price, 0, True, V_Object.List_View_Type.Main_Show)
    Public Property Code_Reference As New V_Object("Code_Reference", "شماره ارجاع", V_Object.DataType.BigInt, 0, True, V_Object.List_View_Type.Main_Show)
    Public Property Code_Tracking As New V_Object("Code_Tracking", "کد رهگیری", V_Object.DataType.BigInt, 0, False, V_Object.List_View_Type.Main_Show)
    ''' <summary>
    ''' The reservation, session and POS codes each pass a Table_Type naming the table the code
    ''' refers to, with BigInt as the column type.
    ''' </summary>
    Public Property Code_Reservation As New V_Object("Code_Reservation", "کد رزرو", False, Table_Type.C_Reservation, V_Object.List_View_Type.Main_Show, True, V_Object.DataType.BigInt)
    Public Property Code_Session As New V_Object("Code_Session", "کد جلسه", False, Table_Type.C_Session, V_Object.List_View_Type.Main_Show, True, V_Object.DataType.BigInt)
    Public Property Code_POS As New V_Object("Code_POS", "کد POS", True, Table_Type.ACC_POS, V_Object.List_View_Type.Property_Show, True, V_Object.DataType.BigInt)
    ''' <summary>
    ''' The expression is a correlated subquery, (Select &lt;ACC_POS name column&gt; From
    ''' &lt;ACC_POS table&gt; F2 Where &lt;Table_TMP&gt;.&lt;Code_POS column&gt; = F2.&lt;Code_POS
    ''' column&gt;), so the same Code_POS column name must exist in both tables. It reads
    ''' Code_POS.DB_Name, which works only because Code_POS is declared, and so initialized, above
    ''' this line; moving it below would leave Code_POS as Nothing here.
    ''' </summary>
    Public Property Name_POS As New V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New ACC_POS().Name_POS.DB_Name, New ACC_POS().Z_Name_Table, Table_TMP, Code_POS.DB_Name), "POS", V_Object.DataType.NVarchar, 50, True, V_Object.List_View_Type.External_Tables)
    Public Property IS_Manual As New V_Object("IS_Manual", "ثبت دستی", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Byte, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Property_Show, False, V_Object.DataType.BigInt)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.NVarchar, 50, True, V_Object.List_View_Type.Property_Show)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Property_Show, True, V_Object.DataType.BigInt)
End Class
