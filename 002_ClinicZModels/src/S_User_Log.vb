' Models the user log table in the same pattern: the constructor builds one V_Object per column
' and then sets the inherited table metadata. The nested LogTypes enum names the small numbers
' that are kept in the LogType byte column.
Imports ERP.Public.EMVC

Public Class S_User_Log
    Inherits MVC_Classes
    Public Property ID_Log As V_Object
    Public Property LogType As V_Object
    Public Property Code_User As V_Object
    Public Property Name_Version As V_Object
    Public Property IP_Log As V_Object
    Public Property PC_Name As V_Object
    Public Property Code_Data As V_Object
    Public Property Date_Update As V_Object
    Public Property ShortDescription As V_Object


    Public Sub New()

        ID_Log = New V_Object("ID_Log", "کد", V_Object.DataType.V_Identity, 0, True, V_Object.List_View_Type.Both)
        ' LogType is a V_Byte. LogTypes members take the default values Login=0, LogOut=1,
        ' Update=2 and Delete=3, all of which fit a byte. For example, CByte(LogTypes.Delete)
        ' gives 3.
        LogType = New V_Object("LogType", "نوع", V_Object.DataType.V_Byte, 0, True, V_Object.List_View_Type.List)
        ' Unlike the settings model, Code_User here passes False as its third argument and uses
        ' the Both view type.
        Code_User = New V_Object("Code_User", "کد کاربر", False, Table_Type.S_User_Setting, V_Object.List_View_Type.Both, False, V_Object.DataType.V_Integar)
        Name_Version = New V_Object("Name_Version", "نسخه", V_Object.DataType.V_String, 15, True, V_Object.List_View_Type.Both)
        IP_Log = New V_Object("IP_Log", "آیپی", V_Object.DataType.V_String, 16, True, V_Object.List_View_Type.Both)
        PC_Name = New V_Object("PC_Name", "نام کامپیوتر", V_Object.DataType.V_String, 30, True, V_Object.List_View_Type.Both)
        Code_Data = New V_Object("Code_Data", "کد اطلاعات", V_Object.DataType.V_Integar, 0, False, V_Object.List_View_Type.Both)
        Date_Update = New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.V_Date, 0, True, V_Object.List_View_Type.List)
        ShortDescription = New V_Object("ShortDescription", "توضیحات", V_Object.DataType.V_String, 50, False, V_Object.List_View_Type.List)


        Z_Type = Table_Type.S_User_Log
        Z_Caption = "عملیات کاربران"
        Z_Name_Table = "S_User_Log"
        Z_Name_PK = "ID_Log"
        Z_Name_Caption = "Name_Log"
        Z_Name_Form = "Form_S_User_Log"
        Z_Category = Category.Setting
        IS_UserList = False
        ' IS_Identity is set here but not in S_Setting_Branch, even though both key columns are
        ' V_Identity.
        IS_Identity = True


    End Sub

    ''' <summary>
    ''' The members have no explicit values, so inserting one before Delete would renumber every
    ''' later member and change what existing stored bytes mean.
    ''' </summary>
    Enum LogTypes
        Login
        LogOut
        Update
        Delete
    End Enum
End Class
