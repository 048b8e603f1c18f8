' Describes the clinic's customer record for the shared model framework: each property is a
' V_Object column descriptor holding a column name or SQL expression, a display caption, a type
' and a list-view mode. The four money and count columns are correlated SQL subqueries, not stored
' fields, so they are worked out inside whatever query loads customers. The constructor sets the
' table, key, caption and form names that tie these descriptors to the C_Customer table and its
' form.
Imports ERP.Public.EMVC
Public Class C_Customer : Inherits MVC_Classes
    ''' <summary>
    ''' Its name must stay equal to Z_Name_PK in the constructor and to the key column that the
    ''' subqueries below compare against.
    ''' </summary>
    Public Property Code_Customer As New V_Object("Code_Customer", "کد مراجع", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property FirstName As New V_Object("FirstName", "نام مراجع", V_Object.DataType.Varchar, 50, True, V_Object.List_View_Type.Show)
    Public Property LastName As New V_Object("LastName", "نام خانوادگی", V_Object.DataType.Varchar, 50, False, V_Object.List_View_Type.Show)
    Public Property Gender As New V_Object("Gender", "جنسیت", V_Object.DataType.Bit, 1, True, V_Object.List_View_Type.Hide)
    Public Property Mobile As New V_Object("Mobile", "همراه", V_Object.DataType.Mobile_Number, 11, False, V_Object.List_View_Type.Show)
    Public Property Classe As New V_Object("Classe", "کلاسه پرونده", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Show)
    Public Property BrithYear As New V_Object("BrithYear", "سال تولد", V_Object.DataType.Char, 4, True, V_Object.List_View_Type.Hide)
    Public Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.Varchar, 500, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' The Code_SL_ lookups use a different V_Object overload, which takes a boolean and a
    ''' Noe_Child value in place of a data type and a length.
    ''' </summary>
    Public Property Code_SL_Marital As New V_Object("Code_SL_Marital", "وضعیت تاهل", False, Noe_Child.SL_Marital, V_Object.List_View_Type.Hide)
    Public Property Code_SL_Degree As New V_Object("Code_SL_Degree", "مدرک تحصیلی", False, Noe_Child.SL_Degree, V_Object.List_View_Type.Hide)
    Public Property Code_SL_Jop As New V_Object("Code_SL_Jop", "شغل", False, Noe_Child.SL_Jop, V_Object.List_View_Type.Hide)
    Public Property Mobile2 As New V_Object("Mobile2", "همراه دوم", V_Object.DataType.Mobile_Number, 11, False, V_Object.List_View_Type.Hide)
    Public Property Code_SL_Type As New V_Object("Code_SL_Type", "درخواست اولیه", True, Noe_Child.SL_Type, V_Object.List_View_Type.Show)
    Public Property IS_Colleague As New V_Object("IS_Colleague", "همکار", V_Object.DataType.Bit, 1, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The first argument is a subquery, not a column name. It counts the C_Session rows for this
    ''' customer. It refers to the outer row as C_Customer.Code_Customer, so the enclosing query
    ''' must expose the table under that unaliased name.
    ''' </summary>
    Public Property CountServices As New V_Object("(SELECT COUNT(*) FROM C_Session S WHERE S.Code_Customer = C_Customer.Code_Customer)", "تعداد", V_Object.DataType.Virtual_Int_Default_0, 0, True, V_Object.List_View_Type.Disable)
    ''' <summary>
    ''' Adds every reservation total to each session's TotalPrice+ExtraPrice minus its linked
    ''' reservation's total. A session with no reservation counts in full, because the LEFT JOIN
    ''' gives NULL and that becomes 0. Example: a reservation of 1000 plus a session of 1200+100 on
    ''' it gives 1000+300=1300. If either session price is NULL, the session adds minus the
    ''' reservation total.
    ''' </summary>
    Public Property TotalServices As New V_Object("(SELECT ISNULL(SUM(TotalPrice),0) FROM C_Reservation R WHERE R.Code_Customer = C_Customer.Code_Customer) " & _
                                                  " + (SELECT ISNULL(SUM(ISNULL(S.TotalPrice+S.ExtraPrice,0) - ISNULL(R.TotalPrice,0)),0) FROM C_Session S LEFT JOIN C_Reservation R ON S.Code_Reservation = R.Code_Reservation WHERE S.Code_Customer = C_Customer.Code_Customer)", "خدمات", V_Object.DataType.Virtual_Int_Default_0, 0, True, V_Object.List_View_Type.Disable)

    ''' <summary>
    ''' Reservation payments add discount, cash, POS and online amounts. Session payments add only
    ''' discount, cash and POS.
    ''' </summary>
    Public Property TotalPayment As New V_Object("(SELECT ISNULL(SUM(PriceDiscount+PaymentCash+PaymentPOS+PaymentOnline),0) FROM C_Reservation R WHERE R.Code_Customer = C_Customer.Code_Customer)" & _
                                                 " + (SELECT ISNULL(SUM(PriceDiscount+PaymentCash+PaymentPOS),0) FROM C_Session S WHERE S.Code_Customer = C_Customer.Code_Customer)", "پرداختی", V_Object.DataType.Virtual_Int_Default_0, 0, True, V_Object.List_View_Type.Disable)
    ''' <summary>
    ''' Repeats the TotalServices and TotalPayment text and subtracts them, so any change to either
    ''' must be copied here. Example: 1300 services minus 400 reservation payments and 200 session
    ''' payments leaves 700.
    ''' </summary>
    Public Property TotalRemain As New V_Object("(SELECT ISNULL(SUM(TotalPrice),0) FROM C_Reservation R WHERE R.Code_Customer = C_Customer.Code_Customer) " & _
                                                " + (SELECT ISNULL(SUM(ISNULL(S.TotalPrice+S.ExtraPrice,0) - ISNULL(R.TotalPrice,0)),0) FROM C_Session S LEFT JOIN C_Reservation R ON S.Code_Reservation = R.Code_Reservation WHERE S.Code_Customer = C_Customer.Code_Customer)" & _
                                                " -(SELECT ISNULL(SUM(PriceDiscount+PaymentCash+PaymentPOS+PaymentOnline),0) FROM C_Reservation R WHERE R.Code_Customer = C_Customer.Code_Customer)" & _
                                                " - (SELECT ISNULL(SUM(PriceDiscount+PaymentCash+PaymentPOS),0) FROM C_Session S WHERE S.Code_Customer = C_Customer.Code_Customer)", "مانده", V_Object.DataType.Virtual_Int_Default_0, 0, True, V_Object.List_View_Type.Disable)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Date_Time, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Date_Time, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Combo_Box)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Varchar, 50, True, V_Object.List_View_Type.Hide)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Hide, True, V_Object.DataType.Combo_Box)

    ''' <summary>
    ''' Z_Name_Caption is an SQL expression. Under default SQL Server settings, a NULL LastName
    ''' makes the whole caption NULL.
    ''' </summary>
    Sub New()
        Z_Type = Table_Type.C_Customer
        Z_Caption = "مراجعین"

        Z_Name_Table = "C_Customer"
        Z_Name_PK = "Code_Customer"
        Z_Name_Caption = "FirstName + ' ' + LastName"
        Z_Name_Form = "Form_C_Customer"
        Z_Category = Category.Clinic
    End Sub
End Class
