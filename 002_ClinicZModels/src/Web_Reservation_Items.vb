Imports ERP.Public.EMVC.V_Object
Imports ERP.Public.EMVC

''' <summary>
''' Maps the rows of an online reservation. Each row ties one session to a weekday, a work hour, a
''' reserved time and a price.
''' </summary>
Public Class Web_Reservation_Items
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.Web_Reservation_items
        Z_Caption = "رزرو آنلاین"
        Z_Name_Table = "Web_Reservation_Items"
        Z_Name_PK = "ID_Reservation_Items"
        ' Ltrim turns the numeric code into text so it can be joined to the label. For example,
        ' Code_Reservation 15 gives the label followed by "15".
        Z_Name_Caption = "'رزرو ' + Ltrim(Code_Reservation)"
        Z_Name_Form = "ReservationForm"
        Z_Category = Category.Clinic

        IS_UserList = False
        IS_Identity = True
    End Sub
    Public Property ID_Reservation_Items() As New V_Object("ID_Reservation_Items", "کد", DataType.Z_Int, , True)
    ''' <summary>
    ''' References the parent Web_Reservation table. One reservation can have several item rows.
    ''' </summary>
    Public Property Code_Reservation() As New V_Object("Code_Reservation", "کد رزرو", True, Table_Type.Web_Reservation, List_View_Type.Tanzimat_UserList, True)
    Public Property ID_Session As New V_Object("ID_Session", "کد", DataType.Z_Int, , True)
    Public Property DayWeek As New V_Object("DayWeek", "روز هفته", DataType.Z_TinyInt, , True)
    Public Property Code_SL_WorkHour() As New V_Object("Code_SL_WorkHour", "ساعت کاری", True, Noe_Child.SL_WorkHour)
    Public Property Time_Reserve As New V_Object("Time_Reserve", "زمان رزرو", DataType.Z_DateTime, , True)
    ''' <summary>
    ''' Stored as money, so each row keeps its own session price rather than reading it from
    ''' elsewhere.
    ''' </summary>
    Public Property SessionPrice As New V_Object("SessionPrice", "مبلغ جلسه", DataType.Z_Money, , True)
End Class
