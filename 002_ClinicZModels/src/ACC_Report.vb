Imports ERP.Public.EMVC

''' <summary>
''' Financial documents: the ACC_Report view of Public_Update (step 1.2021.02.010), a union of bank
''' deposits (ID_Sanad 5…), payment returns (4…), POS receipts (3…), reservation (1…) and session
''' (2…) cash payments. Bed is money received, Bes money paid out.
''' </summary>
Public Class ACC_Report
    Inherits MVC_Classes

    ''' <summary>
    ''' Type_Sanad is the caption column, so caption lookups such as UC_Evet_Get_Data_Name return a
    ''' document's type for its ID_Sanad.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.ACC_Report
        Z_Caption = "گزارش مالی"
        Z_Name_Table = "ACC_Report"
        Z_Name_PK = "ID_Sanad"
        Z_Name_Caption = "Type_Sanad"
        IS_UserList = False
        Z_Category = Category.ACC
    End Sub

    ''' <summary>
    ''' The key is stored as text of up to 20 characters. Sync_Table binds Sync_Send_Sanad's Long
    ''' code as NVarChar text before comparing it.
    ''' </summary>
    Public Property ID_Sanad As New V_Object("ID_Sanad", "شناسه سند", V_Object.DataType.String, 20, True, V_Object.List_View_Type.Show)
    Public Property Code_Sanad As New V_Object("Code_Sanad", "کد سند", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property Type_Sanad As New V_Object("Type_Sanad", "نوع سند", V_Object.DataType.String, 50, True, V_Object.List_View_Type.Show)
    Public Property BedBes As New V_Object("BedBes", "طرف حساب", V_Object.DataType.String, 100, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' A solar date in the Date type's char(10) form, yyyy/MM/dd like MeDate, so text order is date
    ''' order.
    ''' </summary>
    Public Property Date_Sanad As New V_Object("Date_Sanad", "تاریخ", V_Object.DataType.Date, 10, True, V_Object.List_View_Type.Show)
    Public Property Bed As New V_Object("Bed", "بدهکار", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.Show)
    Public Property Bes As New V_Object("Bes", "بستانکار", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.Show)
    Public Property FishNum As New V_Object("FishNum", "شماره فیش", V_Object.DataType.String, 50, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' A length of 20000 is over 4000, so SQL_Type_Name gives NVARCHAR(MAX).
    ''' </summary>
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.String, 20000, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' As a DateTime column, its Value_NotNull falls back to Now when the value is empty.
    ''' </summary>
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
End Class
