' Describes a clinic counseling session as a set of column descriptors that the inherited MVC base
' works from, with the constructor supplying the table-level settings. Each property is a V_Object
' carrying a database name, a display caption, a data type or lookup target, a length, a flag and
' a view type. The Joint and Formula descriptors hold SQL subqueries or function calls in place of
' a column name. Those strings are built while fields initialize, from other descriptors' DB_Name
' and from Table_TMP. VB runs field initializers in declaration order, so any descriptor read this
' way must be declared above the one that reads it, or it is still Nothing.
Imports ERP.Public

Public Class C_Session
    Inherits MVC_Classes

    'Box Setting-----------------------------------------------------------------
    Public Property Code_Session As New EMVC.V_Object("Code_Session", "کد جلسه", EMVC.V_Object.DataType._Int, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property NEWID_Reserv As New EMVC.V_Object("NEWID_Reserv", "NEWID_Reserv", EMVC.V_Object.DataType._Guid, 0, False, EMVC.V_Object.List_View_Type.Detail)
    Public Property Date_Reservation As New EMVC.V_Object("Date_Reservation", "تاریخ جلسه", EMVC.V_Object.DataType._Date, 10, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property Code_Consultant As New EMVC.V_Object("Code_Consultant", "کد مشاور", True, Table_Type.C_Consultant, EMVC.V_Object.List_View_Type.Detail, True, EMVC.V_Object.DataType._ComboBox)
    ''' <summary>
    ''' The consultant and customer instances here are created only to read a column name and a
    ''' table name. The subquery matches the outer row, aliased by Table_TMP, to F2 on
    ''' Code_Consultant and returns the LastName column as the displayed name.
    ''' </summary>
    Public Property Name_Consultant As New EMVC.V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New C_Consultant().LastName.DB_Name, New C_Consultant().Z_Name_Table, Table_TMP, Code_Consultant.DB_Name), "مشاور", EMVC.V_Object.DataType._String, 50, True, EMVC.V_Object.List_View_Type.Joint)
    Public Property Code_Customer As New EMVC.V_Object("Code_Customer", "کد مراجع", True, Table_Type.C_Customer, EMVC.V_Object.List_View_Type.Detail, True, EMVC.V_Object.DataType._ComboBox)
    ''' <summary>
    ''' Same correlated lookup as the consultant name, joined on Code_Customer against the customer
    ''' table.
    ''' </summary>
    Public Property Name_Customer As New EMVC.V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New C_Customer().LastName.DB_Name, New C_Customer().Z_Name_Table, Table_TMP, Code_Customer.DB_Name), "مراجع", EMVC.V_Object.DataType._String, 50, True, EMVC.V_Object.List_View_Type.Joint)
    Public Property Code_SL_Type As New EMVC.V_Object("Code_SL_Type", "درخواست", True, Noe_Child.SL_Type, EMVC.V_Object.List_View_Type.Summary)
    Public Property Code_SL_Intervention As New EMVC.V_Object("Code_SL_Intervention", "مداخله", True, Noe_Child.SL_Intervention, EMVC.V_Object.List_View_Type.Detail)
    Public Property Code_SL_Refer As New EMVC.V_Object("Code_SL_Refer", "ارجاع", True, Noe_Child.SL_Refer, EMVC.V_Object.List_View_Type.Detail)
    Public Property Start_Time As New EMVC.V_Object("Start_Time", "ساعت شروع", EMVC.V_Object.DataType._Date_Time, 0, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property ElapsedTime As New EMVC.V_Object("ElapsedTime", "زمان جلسه", EMVC.V_Object.DataType._Decimal, 3, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property ExtraPrice As New EMVC.V_Object("ExtraPrice", "کسر و اضافات", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property TotalPrice As New EMVC.V_Object("TotalPrice", "قابل پرداخت", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property PriceDiscount As New EMVC.V_Object("PriceDiscount", "تخفیف", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property ColleagueDiscount As New EMVC.V_Object("ColleagueDiscount", "تخفیف همکار", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property ConsultantDiscount As New EMVC.V_Object("ConsultantDiscount", "تخفیف مشاور", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property PaymentCash As New EMVC.V_Object("PaymentCash", "پرداخت نقد", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property PaymentPOS As New EMVC.V_Object("PaymentPOS", "پرداخت POS", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property Description As New EMVC.V_Object("Description", "توضیحات", EMVC.V_Object.DataType._String, 500, False, EMVC.V_Object.List_View_Type.Detail)

    ''' <summary>
    ''' Declared after the payment columns but before PaymentReserv, which reads its DB_Name while
    ''' initializing.
    ''' </summary>
    Public Property Code_Reservation As New EMVC.V_Object("Code_Reservation", "کد رزرو", False, Table_Type.C_Reservation, EMVC.V_Object.List_View_Type.Summary, False, EMVC.V_Object.DataType._ComboBox)
    ''' <summary>
    ''' Sums cash plus POS over every session that shares this row's reservation, the current
    ''' session included. For example, sessions with 100 cash and 50 POS and with 200 cash and 0 POS
    ''' under one reservation both show 350. If either payment on a row is NULL, their sum is NULL
    ''' and SUM skips that row. If Code_Reservation is NULL, the match fails and the result is NULL.
    ''' </summary>
    Public Property PaymentReserv As New EMVC.V_Object($"(SELECT SUM({PaymentCash.DB_Name} + {PaymentPOS.DB_Name}) FROM C_Session R WHERE R.{Code_Reservation.DB_Name} = {Table_TMP}.{Code_Reservation.DB_Name})", "پرداخت قبل", EMVC.V_Object.DataType._Money, 0, True, EMVC.V_Object.List_View_Type.Joint)
    Public Property IS_Alarm As New EMVC.V_Object("IS_Alarm", "دارای پیگیری", EMVC.V_Object.DataType._Bit, 0, True, EMVC.V_Object.List_View_Type.Summary)
    Public Property AlarmDate As New EMVC.V_Object("AlarmDate", "تاریخ پیگیری", EMVC.V_Object.DataType._Date_Time, 0, False, EMVC.V_Object.List_View_Type.Detail)
    Public Property Code_User_Alarm As New EMVC.V_Object("Code_User_Alarm", "کد کاربر پیگیری", False, Table_Type.S_User_Setting, EMVC.V_Object.List_View_Type.Detail, False, EMVC.V_Object.DataType._ComboBox)
    Public Property AlarmDescription As New EMVC.V_Object("AlarmDescription", "توضیحات پیگیری", EMVC.V_Object.DataType._String, 500, False, EMVC.V_Object.List_View_Type.Detail)
    ''' <summary>
    ''' Problems and disorders come from the same database function called with the session key and
    ''' differ only in the second argument, 1 here and 0 below.
    ''' </summary>
    Public Property List_Problems As New EMVC.V_Object($"dbo.Get_List_Session_Items({Code_Session.DB_Name},1,0)", "مشکلات", EMVC.V_Object.DataType._String, 100, True, EMVC.V_Object.List_View_Type.Formula)
    Public Property List_Disorders As New EMVC.V_Object($"dbo.Get_List_Session_Items({Code_Session.DB_Name},0,0)", "اختلالات", EMVC.V_Object.DataType._String, 100, True, EMVC.V_Object.List_View_Type.Formula)
    ''' <summary>
    ''' TOP 1 keeps the subquery scalar when several payment-return rows match the session's
    ''' Code_Session. A session with no return row shows NULL.
    ''' </summary>
    Public Property Code_PaymentReturn As New EMVC.V_Object(String.Format("(Select TOP 1 {0} From {1} F2 Where {2}.{3}= F2.{3})", New ACC_PaymentReturn().Code_PaymentReturn.DB_Name, New ACC_PaymentReturn().Z_Name_Table, Table_TMP, Code_Session.DB_Name), "برگشت وجه", EMVC.V_Object.DataType._Int, 0, True, EMVC.V_Object.List_View_Type.Joint)
    Public Property Status As New EMVC.V_Object("Status", "وضعیت", EMVC.V_Object.DataType._CheckBox, 0, True, EMVC.V_Object.List_View_Type.Detail)

    Public Property Date_Create As New EMVC.V_Object("Date_Create", "تاریخ ثبت اولیه", EMVC.V_Object.DataType._Date_Time, 0, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property Date_Update As New EMVC.V_Object("Date_Update", "آخرین تغییرات", EMVC.V_Object.DataType._Date_Time, 0, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property Code_User As New EMVC.V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, EMVC.V_Object.List_View_Type.Detail, False, EMVC.V_Object.DataType._ComboBox)
    Public Property Save_Setting As New EMVC.V_Object("Save_Setting", "Save_Setting", EMVC.V_Object.DataType._String, 50, True, EMVC.V_Object.List_View_Type.Detail)
    Public Property Code_Branch As New EMVC.V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, EMVC.V_Object.List_View_Type.Detail, True, EMVC.V_Object.DataType._ComboBox)

    ''' <summary>
    ''' Sets the table-level metadata the base class uses alongside the descriptors above.
    ''' Z_Name_Table and Z_Name_PK must match the table the subqueries reference and the
    ''' Code_Session column.
    ''' </summary>
    Public Sub New()
        Me.Z_Type = Table_Type.C_Session
        Me.Z_Caption = "جلسه مشاوره"
        Me.Z_Name_Table = "C_Session"
        Me.Z_Name_PK = "Code_Session"
        ' A SQL expression rather than a column. Ltrim turns the integer key into text so it can
        ' be concatenated, so key 42 yields the prefix followed by "42".
        Me.Z_Name_Caption = "'جلسه ' + Ltrim(Code_Session) "
        Me.Z_Name_Form = "Form_C_Session"
        Me.IS_Identity = True
        Me.Z_Category = Category.Clinic
    End Sub

End Class
