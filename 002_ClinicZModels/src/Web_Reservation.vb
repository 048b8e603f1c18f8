' Describes the online reservation table as a model. Each property is a V_Object column descriptor
' carrying a database name, a Persian caption, a data type, a size and a list-view mode. The
' constructor then sets the table-level metadata inherited from EMVC: type code, caption, table
' name, key column, caption expression, form name and category. Name_Consultant is a computed
' column that reads the consultant's last name through a correlated subquery. Code_Consultant and
' Code_Branch use the V_Object overload that takes a Table_Type, tying them to the consultant and
' branch tables.
Imports ERP.Public
Imports ERP.Public.EMVC
Imports ERP.Public.EMVC.V_Object
Imports Clinic.Z_Models.MVC_Classes

Public Class Web_Reservation
    Inherits MVC_Classes
    Public Property Code_Reservation As New V_Object("Code_Reservation", "کد", DataType.Int, 0, List_View:=List_View_Type.Display)
    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", True, Table_Type.C_Consultant, List_View_Type.Hiden, True, DataType.Int16)
    ''' <summary>
    ''' The column is an SQL subquery rather than a stored field. It selects C_Consultant's LastName
    ''' from that model's table, aliased F2, where F2's Code_Consultant equals the same column on
    ''' the outer table named by Table_TMP. Property initializers run in declaration order, so
    ''' Code_Consultant must stay declared above this line for its DB_Name to be available here.
    ''' </summary>
    Public Property Name_Consultant As New V_Object($"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})", "مشاور", DataType.String, 50, List_View:=List_View_Type.Display_Only)
    Public Property TotalPrice As New V_Object("TotalPrice", "قابل پرداخت", DataType.Money, 0, List_View:=List_View_Type.Display)
    Public Property Description As New V_Object("Description", "توضیحات", DataType.String, 500, Is_Nullable:=False)
    Public Property NEWID_Reserv As New V_Object("NEWID_Reserv", "NEWID_Reserv", DataType.NEWID, 0, Is_Nullable:=False, List_View_Type.Hiden)
    Public Property FirstName As New V_Object("FirstName", "نام مراجع", DataType.String, 50, List_View:=List_View_Type.Display)
    Public Property LastName As New V_Object("LastName", "نام خانوادگی", DataType.String, 50, False, List_View_Type.Display)
    Public Property Gender As New V_Object("Gender", "جنسیت", DataType.Gender, 1, List_View:=List_View_Type.Hiden)
    Public Property Mobile As New V_Object("Mobile", "همراه", DataType.Mobile, 11, False, List_View_Type.Display)
    Public Property BrithYear As New V_Object("BrithYear", "سال تولد", DataType.Name_Year, 1, List_View:=List_View_Type.Hiden)
    Public Property Token As New V_Object("Token", "توکن", DataType.Int64, 10, False, List_View_Type.Hiden)
    Public Property RRN As New V_Object("RRN", "RRN", DataType.Int64, 10, False, List_View_Type.Hiden)
    Public Property TerminalNo As New V_Object("TerminalNo", "TerminalNo", DataType.Int64, 10, False, List_View_Type.Hiden)
    Public Property HashCardNumber As New V_Object("HashCardNumber", "HashCardNumber", DataType.String, 100, False, List_View_Type.Hiden)
    Public Property Status As New V_Object("Status", "وضعیت", DataType.Gender, List_View:=List_View_Type.Hiden)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", DataType.DateTime, List_View:=List_View_Type.Hiden)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", DataType.DateTime, List_View:=List_View_Type.Hiden)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", DataType.String, 50, List_View:=List_View_Type.Hiden)
    ''' <summary>
    ''' Unlike Code_Consultant, this reference passes False as its first flag.
    ''' </summary>
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, List_View_Type.Hiden, True, DataType.Int16)

    ''' <summary>
    ''' The values set here must match the descriptors above. Z_Name_PK must equal
    ''' Code_Reservation's database name. Z_Name_Caption is an SQL expression joining FirstName, a
    ''' space and LastName, so renaming either column means updating it too.
    ''' </summary>
    Sub New()
        ' This ties the model to code 400 in Table_Type.
        Z_Type = Table_Type.Web_Reservation
        Z_Caption = "رزرو آنلاین"
        Z_Name_Table = "Web_Reservation"
        Z_Name_PK = "Code_Reservation"
        Z_Name_Caption = "FirstName + ' ' + LastName"
        Z_Name_Form = "ReservationForm"
        Z_Category = Category.Clinic
        IS_UserList = False
        IS_Identity = True
    End Sub
End Class
