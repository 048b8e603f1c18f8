' Describes the clinic's note record for the same model framework: the note's date and start time,
' the user and consultant it concerns, its text, and bit flags for read, urgency, result and
' status. Each property is a V_Object column descriptor, and the constructor binds them to the
' C_Notes table, its key and its form.
Imports ERP.Public.EMVC
Public Class C_Notes : Inherits MVC_Classes
    ''' <summary>
    ''' Must match Z_Name_PK in the constructor.
    ''' </summary>
    Public Property Code_Notes As New V_Object("Code_Notes", "کد یادداشت", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property Date_Notes As New V_Object("Date_Notes", "تاریخ یادداشت", V_Object.DataType.Date_Solar, 10, True, V_Object.List_View_Type.Show)
    Public Property Start_Time As New V_Object("Start_Time", "ساعت شروع", V_Object.DataType.Date_Time, 0, True, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' Both person fields use the lookup overload: a Table_Type names the referenced table and the
    ''' type is shown as a combo box. They differ in their booleans, and Code_User_Notes points at
    ''' user settings while Code_Consultant points at C_Consultant.
    ''' </summary>
    Public Property Code_User_Notes As New V_Object("Code_User_Notes", "کد همکار", False, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Combo_Box)
    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", False, Table_Type.C_Consultant, V_Object.List_View_Type.Hide, True, V_Object.DataType.Combo_Box)
    Public Property Description As New V_Object("Description", "متن یادداشت", V_Object.DataType.Varchar, 200, True, V_Object.List_View_Type.Show)

    Public Property IS_Read As New V_Object("IS_Read", "وضعیت مشاهده", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Urgency As New V_Object("Urgency", "فوریت", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Result As New V_Object("Result", "نتیجه", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Hide)

    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Date_Time, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Date_Time, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Combo_Box)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Varchar, 50, True, V_Object.List_View_Type.Hide)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Hide, True, V_Object.DataType.Combo_Box)
    ''' <summary>
    ''' Z_Name_Table and Z_Name_PK must name the real table and the key column declared above, and
    ''' Z_Name_Form must name the form used to edit these records.
    ''' </summary>
    Sub New()
        Z_Type = Table_Type.C_Notes
        Z_Caption = "یادداشت"

        Z_Name_Table = "C_Notes"
        Z_Name_PK = "Code_Notes"
        Z_Name_Caption = "Name_Notes"
        Z_Name_Form = "Form_C_Notes"
        Z_Category = Category.Clinic
    End Sub
End Class
