''' <summary>
''' Describes a clinic consultation reservation for the MVC_Classes framework: which table and key
''' it uses, how each column or SQL-computed expression is shown and listed, and a few SQL text
''' builders. Plain columns map straight to table fields. Derived properties embed correlated
''' subqueries against the customer, consultant, session and payment-return tables, using Table_TMP
''' as the outer alias. The string builders return SQL only, so the caller runs it and supplies any
''' parameters. The hour-slot conflict check, the payable view and the online-payment update all
''' rely on the same column names and on the Remaining expression.
''' </summary>
Public Class C_Reservation
    Inherits MVC_Classes
    Public Sub New()
        ' Only the Z_ metadata fields are set here; the V_Object column definitions are built by
        ' the property initializers, which run before this body.
        Z_Type = Table_Type.C_Reservation
        Z_Caption = "نوبت دهی مشاوره"
        Z_Name_Table = "C_Reservation"    ''' Entity Table Name
        Z_Name_PK = "Code_Reservation"    ''' Entity Table PrimaryKey Name
        Z_Name_Caption = "Name_Reservation"
        Z_Name_Form = "Form_C_Reservation"
        Z_Category = Category.Clinic
    End Sub

    Public Property Code_Reservation As New V_Object("Code_Reservation", "کد نوبت", V_Object.DataType.D_Numeric, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property Code_Customer As New V_Object("Code_Customer", "کد مراجع", True, Table_Type.C_Customer, V_Object.List_View_Type.record, True)
    ''' <summary>
    ''' Initializers run in declaration order, so this expression can read Code_Customer.DB_Name
    ''' only because Code_Customer is declared above it; moving it earlier would dereference
    ''' Nothing. A temporary C_Customer is created just to read its column and table names.
    ''' </summary>
    Public Property Classe As New V_Object($"(Select {New C_Customer().Classe.DB_Name} From {New C_Customer().Z_Name_Table} F2 Where {Table_TMP}.{Code_Customer.DB_Name}= F2.{Code_Customer.DB_Name})", "کلاسه", V_Object.DataType.D_NVarchar, 50, True, V_Object.List_View_Type.Search)
    Public Property Date_Reservation As New V_Object("Date_Reservation", "تاریخ نوبت", V_Object.DataType.D_Date, 10, True, V_Object.List_View_Type.Primary_Key)
    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", True, Table_Type.C_Consultant, V_Object.List_View_Type.record, True)
    Public Property Name_Consultant As New V_Object($"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})", "مشاور", V_Object.DataType.D_NVarchar, 50, True, V_Object.List_View_Type.Search)
    ''' <summary>
    ''' Joins first and last name with a space in SQL; with default SQL Server concatenation
    ''' settings the result is NULL if either part is NULL.
    ''' </summary>
    Public Property Name_Customer As New V_Object($"(Select {New C_Customer().FirstName.DB_Name} + ' ' + {New C_Customer().LastName.DB_Name} From {New C_Customer().Z_Name_Table} F2 Where {Table_TMP}.{Code_Customer.DB_Name}= F2.{Code_Customer.DB_Name})", "مراجع", V_Object.DataType.D_NVarchar, 50, True, V_Object.List_View_Type.Search)
    Public Property Mobile As New V_Object($"(Select {New C_Customer().Mobile.DB_Name} From {New C_Customer().Z_Name_Table} F2 Where {Table_TMP}.{Code_Customer.DB_Name}= F2.{Code_Customer.DB_Name})", "تلفن همراه", V_Object.DataType.D_Mobile, 50, True, V_Object.List_View_Type.Search)
    Public Property Code_SL_Type As New V_Object("Code_SL_Type", "نوع درخواست", True, Noe_Child.SL_Type, V_Object.List_View_Type.record)
    Public Property Start_Time As New V_Object("Start_Time", "ساعت شروع", V_Object.DataType.D_Time, 0, True, V_Object.List_View_Type.record)
    ''' <summary>
    ''' CONVERT style 108 yields hh:mi:ss and VARCHAR(5) keeps the first five characters, so
    ''' 14:30:45 becomes 14:30.
    ''' </summary>
    Public Property Start_Time_HHMM As New V_Object($"CONVERT(VARCHAR(5), {Start_Time.DB_Name}, 108)", "زمان", V_Object.DataType.D_Time, 0, True, V_Object.List_View_Type.Search)
    Public Property TotalPrice As New V_Object("TotalPrice", "قابل پرداخت", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property ColleagueDiscount As New V_Object("ColleagueDiscount", "تخفیف همکار", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property PriceDiscount As New V_Object("PriceDiscount", "تخفیف", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property ConsultantDiscount As New V_Object("ConsultantDiscount", "تخفیف مشاور", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property PaymentCash As New V_Object("PaymentCash", "پرداخت نقد", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property PaymentPOS As New V_Object("PaymentPOS", "پرداخت POS", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property PaymentOnline As New V_Object("PaymentOnline", "پرداخت آنلاین", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Primary_Key)
    ''' <summary>
    ''' Computed in SQL, not stored. For example, TotalPrice 1000 with cash 300, POS 200,
    ''' PriceDiscount 100 and online 0 gives 1000 - 600 = 400. ColleagueDiscount and
    ''' ConsultantDiscount are not part of this sum.
    ''' </summary>
    Public Property Remaining As New V_Object($"({TotalPrice.DB_Name}-({PaymentCash.DB_Name} + {PaymentPOS.DB_Name} + {PriceDiscount.DB_Name} + {PaymentOnline.DB_Name}))", "باقیمانده", V_Object.DataType.D_Money, 0, True, V_Object.List_View_Type.Search)
    Public Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.D_NVarchar, 500, False, V_Object.List_View_Type.record)
    Public Property Code_Online As New V_Object("Code_Online", "کد آنلاین", V_Object.DataType.D_Int, 1, False, V_Object.List_View_Type.Primary_Key)
    ''' <summary>
    ''' TOP 1 returns the code of one matching payment-return row, or NULL when the reservation has
    ''' none.
    ''' </summary>
    Public Property Code_PaymentReturn As New V_Object($"(Select TOP 1 {New ACC_PaymentReturn().Code_PaymentReturn.DB_Name} From {New ACC_PaymentReturn().Z_Name_Table} F2 Where {Table_TMP}.{Code_Reservation.DB_Name}= F2.{Code_Reservation.DB_Name})", "برگشت وجه", V_Object.DataType.D_Numeric, 0, False, V_Object.List_View_Type.Search)
    ''' <summary>
    ''' Returns 1 when at least one session row references this reservation, otherwise 0.
    ''' </summary>
    Public Property IS_Session As New V_Object($"(SELECT IIF (EXISTS (Select {New C_Session().Code_Session.DB_Name} FROM {New C_Session().Z_Name_Table} S Where S.{Code_Reservation.DB_Name} = {Table_TMP}.{Code_Reservation.DB_Name}), 1, 0))", "ثبت جلسه", V_Object.DataType.D_NVarchar, 0, False, V_Object.List_View_Type.Search)
    Public Property NEWID_Reserv As New V_Object("NEWID_Reserv", "NEWID_Reserv", V_Object.DataType.D_UNIQUEIDENTIFIER, 0, False, V_Object.List_View_Type.record)
    Public Property PaymentRND As New V_Object("PaymentRND", "شناسه پرداخت", V_Object.DataType.D_Int, 0, False, V_Object.List_View_Type.record)
    ''' <summary>
    ''' Evaluated by the database function for each row, with the literal 2 and the reservation code
    ''' as arguments.
    ''' </summary>
    Public Property Get_Bank_Melat As New V_Object($"dbo.Get_Bank_Melat(2,{Code_Reservation.DB_Name})", "شناسه پرداخت ملت", V_Object.DataType.D_Numeric, 0, True, V_Object.List_View_Type.Excel)
    Public Property StatusDescription As New V_Object("StatusDescription", "علت کنسل", V_Object.DataType.D_NVarchar, 250, False, V_Object.List_View_Type.record)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.D_Bit, 0, True, V_Object.List_View_Type.Primary_Key)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.D_Time, 0, True, V_Object.List_View_Type.record)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.D_Time, 0, True, V_Object.List_View_Type.record)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.record, False)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.D_NVarchar, 50, True, V_Object.List_View_Type.record)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.record, True)

    ''' <summary>
    ''' The code is interpolated straight into the SQL text, so the returned statement takes no
    ''' parameters.
    ''' </summary>
    Public Function SQL_SMS_Send(Code_Reservation As Double) As String
        Return $"Select dbo.FN_SMS_Send_Reservation({Code_Reservation})"
    End Function
    ''' <summary>
    ''' Counts other active reservations of the same consultant in the same clock hour as the
    ''' candidate start time. Both sides are cut to the hour, so 10:15 and 10:59 on the same day
    ''' collide, while 10:59 and 11:00 do not. Rows listed in ACC_PaymentReturn are ignored. The
    ''' reservation's own code is excluded, so editing a booking does not count it against itself.
    ''' The caller must bind the consultant, reservation-code and start-time parameters.
    ''' </summary>
    Public Function Check_Reserve_Time() As String
        Return $"Select Count(*) From {Z_Name_Table}
            Where {Code_Consultant.DB_Name_Param(Nothing, " = ")}
            AND {Status.DB_Name} = 1 
            AND {Code_Reservation.DB_Name}  NOT IN (SELECT {Code_Reservation.DB_Name} FROM ACC_PaymentReturn)
            AND {Code_Reservation.DB_Name_Param(Nothing, " <> ")}
            AND DATETIMEFROMPARTS(year({Start_Time.DB_Name}), month({Start_Time.DB_Name}), day({Start_Time.DB_Name}), DATEPART(hh,{Start_Time.DB_Name}), 0, 0, 0) 
            =
            DATETIMEFROMPARTS(year(@{Start_Time.DB_Name}), month(@{Start_Time.DB_Name}), day(@{Start_Time.DB_Name}), DATEPART(hh,@{Start_Time.DB_Name}), 0, 0, 0)
        "
    End Function
    ''' <summary>
    ''' Recreates the ACC_ForPay view. It contains only reservations whose Remaining expression is
    ''' positive and whose PaymentRND is set above zero, with the code mapped to ID_Sanad and
    ''' Remaining to Price. The gateway columns are NULL placeholders. The table name is written
    ''' literally here, not taken from Z_Name_Table.
    ''' </summary>
    Public Function SQL_Create_View_PAY() As String
        Return $"CREATE OR ALTER VIEW ACC_ForPay AS
                SELECT {Code_Reservation.DB_Name} as ID_Sanad
                ,{Remaining.DB_Name} as Price
                ,{PaymentRND.DB_Name},{Date_Update.DB_Name}
                ,NULL as Token,NULL as RRN,NULL as TerminalNo,NULL as HashCardNumber, {Status.DB_Name} 
                FROM C_Reservation  Where ({Remaining.DB_Name}) > 0 AND {PaymentRND.DB_Name} > 0 "
    End Function
    ''' <summary>
    ''' Both the reservation code and PaymentRND must match, so a call with a PaymentRND that is no
    ''' longer current updates zero rows and leaves the payment untouched.
    ''' </summary>
    Public Function SQL_Update_RND() As String
        Return $"UPDATE {Z_Name_Table} SET {Code_Online.DB_Name_Param(Nothing, " = ")},{PaymentOnline.DB_Name_Param(Nothing, " = ")} WHERE {Code_Reservation.DB_Name_Param(Nothing, " = ")} AND {PaymentRND.DB_Name_Param(Nothing, " = ")}"
    End Function

End Class
