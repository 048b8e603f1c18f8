' Describes the consultant table to the shared MVC_Classes framework in the same way as the
' payment receipt model. The constructor sets the inherited Z_ table, key, caption, form and
' category values. Each property is a V_Object column descriptor with database name, Persian
' caption, data type, size and list view type. Besides contact and profile columns, it holds pay
' rates, online visibility flags and the same status, audit, user and branch columns as
' ACC_Payment_Pos.
Imports ERP.Public.EMVC
Public Class C_Consultant
    Inherits MVC_Classes

    Sub New()
        Z_Type = Table_Type.C_Consultant
        Z_Caption = "مشاورین"
        Z_Name_Table = "C_Consultant"
        Z_Name_PK = "Code_Consultant"
        ' SQL expression that builds the display caption as first name, a space, then last name.
        ' Under SQL Server's default NULL handling, a NULL column makes the whole caption NULL, so
        ' the optional last name is read as empty.
        Z_Name_Caption = "FirstName + ' ' + ISNULL(LastName, '')"
        Z_Name_Form = "Form_C_Consultant"
        Z_Category = Category.Clinic
    End Sub

    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Main_Show)
    Public Property FirstName As New V_Object("FirstName", "نام مشاور", V_Object.DataType.NVarchar, 50, True, V_Object.List_View_Type.Property_Show)
    Public Property LastName As New V_Object("LastName", "نام خانوادگی", V_Object.DataType.NVarchar, 50, False, V_Object.List_View_Type.Main_Show)
    ''' <summary>
    ''' Gender and education degree are stored as Byte codes rather than text.
    ''' </summary>
    Public Property Gender As New V_Object("Gender", "جنسیت", V_Object.DataType.Byte, 1, True, V_Object.List_View_Type.Property_Show)
    ''' <summary>
    ''' Mobile is a fixed-length Char of 11, so the database pads shorter values with trailing
    ''' spaces.
    ''' </summary>
    Public Property Mobile As New V_Object("Mobile", "همراه", V_Object.DataType.Char, 11, False, V_Object.List_View_Type.Property_Show)
    Public Property CSN As New V_Object("CSN", "شماره نظام", V_Object.DataType.NVarchar, 20, False, V_Object.List_View_Type.Main_Show)
    Public Property EduDegree As New V_Object("EduDegree", "مدرک تحصیلی", V_Object.DataType.Byte, 1, True, V_Object.List_View_Type.Property_Show)
    Public Property Email As New V_Object("Email", "آدرس ایمیل", V_Object.DataType.NVarchar, 50, False, V_Object.List_View_Type.Property_Show)
    Public Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.NVarchar, 500, False, V_Object.List_View_Type.Property_Show)
    ''' <summary>
    ''' SessionPrice is the wage for one session, and ExtraPrice, per its caption, is the wage for
    ''' each extra 5 minutes; a session 10 minutes over counts as two 5-minute units. This class
    ''' only stores the rates.
    ''' </summary>
    Public Property SessionPrice As New V_Object("SessionPrice", "دستمزد هر جلسه", V_Object.DataType.Price, 0, False, V_Object.List_View_Type.Main_Show)
    Public Property ExtraPrice As New V_Object("ExtraPrice", "دستمزد هر 5 دقیقه اضافه", V_Object.DataType.Price, 0, False, V_Object.List_View_Type.Property_Show)
    Public Property List_SL_Type As New V_Object("List_SL_Type", "پذیرش درخواست", V_Object.DataType.NVarchar, 250, False, V_Object.List_View_Type.Property_Show)
    ''' <summary>
    ''' Online listing and online booking are separate Bit columns, so a consultant can appear in
    ''' the online list while online reservations stay disallowed.
    ''' </summary>
    Public Property IS_Online_View As New V_Object("IS_Online_View", "مشاهده در لیست آنلاین", V_Object.DataType.Bit, 1, True, V_Object.List_View_Type.Main_Show)
    Public Property IS_Online_Reserve As New V_Object("IS_Online_Reserve", "اجازه نوبت دهی آنلاین", V_Object.DataType.Bit, 1, True, V_Object.List_View_Type.Main_Show)
    Public Property IS_Waiting_List As New V_Object("IS_Waiting_List", "لیست انتظار", V_Object.DataType.Bit, 1, True, V_Object.List_View_Type.Property_Show)

    ''' <summary>
    ''' Code_Picture refers to a row of S_Picture instead of holding image data in this table.
    ''' </summary>
    Public Property Code_Picture As New V_Object("Code_Picture", "تصویر", False, Table_Type.S_Picture, V_Object.List_View_Type.Property_Show, True, V_Object.DataType.BigInt)
    Public Property ProfileDescription As New V_Object("ProfileDescription", "پروفایل", V_Object.DataType.NVarchar, 20000, False, V_Object.List_View_Type.Property_Show)
    ''' <summary>
    ''' From here the columns match the status, audit, user and branch block of ACC_Payment_Pos.
    ''' Code_User links to S_User_Setting and Code_Branch links to S_Branch.
    ''' </summary>
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Byte, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Property_Show)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Property_Show, False, V_Object.DataType.BigInt)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.NVarchar, 50, True, V_Object.List_View_Type.Property_Show)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Property_Show, True, V_Object.DataType.BigInt)
End Class
