' Defines the shared numeric codes for the clinic models and maps a category code to its Persian
' display label. It holds three code sets: module categories, sub-list kinds, and table types.
' Models derive from MVC_Classes, so they can use these enums without qualification. Each model's
' constructor picks its table type and category from them.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class MVC_Classes
    Inherits EMVC
    Enum Category
        Setting = 10
        ACC = 11
        Clinic = 12
    End Enum
    ''' <summary>
    ''' Members without a value take the previous value plus one. So SL_Meeting is 101 and
    ''' SL_Workshop is 106, and SL_Disorders through SL_Intervention are 166 to 168. SL_WorkHour is
    ''' pinned to 170, which leaves 169 unused.
    ''' </summary>
    Enum Noe_Child
        SL_Type = 100
        SL_Meeting
        SL_Marital
        SL_Degree
        SL_Jop
        SL_Return
        SL_Workshop

        SL_Problems = 165
        SL_Disorders
        SL_Refer
        SL_Intervention
        SL_WorkHour = 170
    End Enum

    ''' <summary>
    ''' Codes are grouped by range: 100s for system tables, 150 to 183 for clinic tables, 200s for
    ''' accounting, 300s for SMS and 400s for web. Unvalued members count on from the previous one,
    ''' so S_Branch is 101 and S_Notification is 121.
    ''' </summary>
    Enum Table_Type
        xNot = 0
        Sub_Child = 100
        S_Branch
        S_Setting_Branch
        S_User_Setting = 110
        S_User_Log
        S_Version = 120
        S_Notification
        S_Picture = 130

        C_Consultant = 150
        C_Customer = 160
        C_Customer_Notes = 161

        C_Interview = 162

        C_Reservation = 165
        C_Waiting_List = 166
        C_Session = 170
        C_Session_Items = 171
        C_Workshop = 175
        C_Workshop_Items = 176

        C_Meeting = 180
        C_Notes = 181

        C_WorkHour_List = 182
        C_WorkHour_List_Items = 183

        ACC_Discount = 200
        ACC_Cashier = 201
        ACC_Bank = 202
        ACC_POS = 203
        ACC_Payment_Pos = 210
        ACC_GetCash = 211
        ACC_PaymentCash = 212
        ACC_PaymentReturn = 213
        ACC_Checkout = 220
        ACC_DepositBank = 221

        ACC_Report = 230
        ACC_ForPay = 231
        ACC_Consultant = 232

        SMS_List_Send = 300
        SMS_Send_OK = 301

        Web_Reservation = 400
        Web_Reservation_Items = 401
    End Enum

    ''' <summary>
    ''' Any value outside the three members falls to the default label, for example a Category cast
    ''' from 13.
    ''' </summary>
    Public Function Get_Category(_Category As Category) As String
        Select Case _Category
            Case Category.ACC
                Return "مالی"
            Case Category.Setting
                Return "تنظیمات"
            Case Category.Clinic
                Return "کلینیک"
            Case Else
                Return "بدون دسته بندی"
        End Select
    End Function
End Class
