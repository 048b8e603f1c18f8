Imports ERP.Public.EMVC

''' <summary>
''' Reservations awaiting an online payment: the ACC_ForPay view made by
''' C_Reservation.SQL_Create_View_PAY. ID_Sanad is the reservation code and Price what remains to pay.
''' The payment service returns these rows with RRN (and Token, TerminalNo, HashCardNumber) filled in.
''' </summary>
Public Class ACC_ForPay
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.ACC_ForPay
        Z_Caption = "پرداخت آنلاین"
        Z_Name_Table = "ACC_ForPay"
        Z_Name_PK = "ID_Sanad"
        Z_Name_Caption = "ID_Sanad"
        IS_UserList = False
        Z_Category = Category.ACC
    End Sub

    Public Property ID_Sanad As New V_Object("ID_Sanad", "کد نوبت", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property Price As New V_Object("Price", "مبلغ", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.Show)
    Public Property PaymentRND As New V_Object("PaymentRND", "شناسه پرداخت", V_Object.DataType.BigInt, 0, True, V_Object.List_View_Type.Show)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Token As New V_Object("Token", "توکن", V_Object.DataType.String, 100, False, V_Object.List_View_Type.Hide)
    Public Property RRN As New V_Object("RRN", "RRN", V_Object.DataType.BigInt, 0, False, V_Object.List_View_Type.Hide)
    Public Property TerminalNo As New V_Object("TerminalNo", "TerminalNo", V_Object.DataType.BigInt, 0, False, V_Object.List_View_Type.Hide)
    Public Property HashCardNumber As New V_Object("HashCardNumber", "HashCardNumber", V_Object.DataType.String, 100, False, V_Object.List_View_Type.Hide)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)
End Class
