Imports Clinic.Z_Models
Namespace Clinic
''' <summary>
''' The rows of one table type, filled by SMA_Classes and searched with the grid's bar. New and
''' Edit open the model's form (the class its Z_Name_Form names) with Code_Data, as the user's
''' access allows; a model without a form is listed view-only. With IS_Select the list runs
''' modally inside the constructor and hands back the chosen code (or the ticked rows).
''' </summary>
Public Class Form_List
    Inherits Form
    ''' <summary>
    ''' SMA_Classes fills this grid, and its find bar raises Z_Find.
    ''' </summary>
    Friend WithEvents MSH As New UC_Grid With {.Dock = DockStyle.Fill}
    Friend WithEvents Cmd_New As New ToolStripButton("جدید")
    Friend WithEvents Cmd_Edit As New ToolStripButton("ویرایش")
    Friend WithEvents Cmd_Delete As New ToolStripButton("حذف")
    Friend WithEvents Cmd_Select As New ToolStripButton("انتخاب")
    Friend Tool_List As New ToolStrip
    Private ReadOnly xCls_Object As ERP.Public.EMVC
    Private ReadOnly Form_Type As Type
    ''' <summary>
    ''' Z_SQL_Option is passed unchanged to SMA_Classes on every fill.
    ''' </summary>
    Private ReadOnly Z_SQL_Option As String, IS_Multi_Select As Boolean
    ''' <summary>
    ''' The search column starts at SelectedIndex and follows CMB_Find after each search.
    ''' </summary>
    Private Find_Index As Integer
    ''' <summary>
    ''' A value of 0 means nothing was chosen, because Cmd_Select_Click sets OK only when this is
    ''' nonzero.
    ''' </summary>
    Private Chosen_Code As Double
    ''' <summary>
    ''' Parallel lists: the name at index i belongs to the code at index i.
    ''' </summary>
    Private ReadOnly Chosen_Codes As New List(Of Long), Chosen_Names As New List(Of String)

    ''' <summary>
    ''' ShowDialog runs inside the constructor, so the ByRef outputs are written before New returns.
    ''' If the dialog does not end in OK, they keep the caller's values.
    ''' </summary>
    Sub New(ByVal xTable_Type As MVC_Classes.Table_Type, Optional ByVal IS_Select As Boolean = False, Optional ByRef Return_Code As Double = 0, Optional ByVal Z_SQL_Option As String = Nothing, Optional ByVal SelectedIndex As Integer = 1, Optional ByVal IS_View_Only As Boolean = False, Optional ByVal IS_Multi_Select As Boolean = False, Optional ByRef Code_Data_List As List(Of Long) = Nothing, Optional ByRef Data_Name_List As List(Of String) = Nothing)
        xCls_Object = Mdl_Public.Load_Class(xTable_Type)
        Me.Z_SQL_Option = Z_SQL_Option : Me.IS_Multi_Select = IS_Multi_Select : Find_Index = SelectedIndex
        Text = xCls_Object.Z_Caption
        Size = New Size(900, 500)
        ' The type is looked up by name in this assembly. If no such type exists, or the list is
        ' view-only, Form_Type stays Nothing and New, Edit and Delete are hidden.
        If Not IS_View_Only Then Form_Type = GetType(Form_List).Assembly.GetType("Clinic." & xCls_Object.Z_Name_Form)
        Dim xAccess = E_Users.Check_User_Access(xCls_Object)
        Dim IS_Edit_Form As Boolean = Form_Type IsNot Nothing AndAlso GetType(System.Windows.Forms.Form).IsAssignableFrom(Form_Type) AndAlso xAccess IsNot Nothing
        Tool_List.Items.AddRange({Cmd_Select, Cmd_New, Cmd_Edit, Cmd_Delete})
        ' AndAlso stops before xAccess is read when IS_Edit_Form is False, so a missing access
        ' entry does not throw.
        Cmd_New.Visible = IS_Edit_Form AndAlso xAccess.IS_New
        Cmd_Edit.Visible = IS_Edit_Form AndAlso xAccess.IS_Edit
        Cmd_Delete.Visible = IS_Edit_Form AndAlso xAccess.IS_Delete
        Cmd_Select.Visible = IS_Select
        Controls.Add(MSH)
        Controls.Add(Tool_List)
        If Not IS_Select Then Exit Sub
        StartPosition = FormStartPosition.CenterParent
        ' ShowDialog raises Load, which fills the grid.
        If ShowDialog() <> DialogResult.OK Then Exit Sub
        Return_Code = Chosen_Code
        Code_Data_List = Chosen_Codes
        Data_Name_List = Chosen_Names
    End Sub

    ''' <summary>
    ''' Also called after a search, after the edit form closes, and after a delete.
    ''' </summary>
    Friend Sub Fill_List() Handles Me.Load
        SMA_Classes(MSH, xCls_Object, Z_SQL_Option, Nothing, IS_Multi_Select, Find_Index)
        ' Columns that the model keeps out of lists (passwords among them) are not shown.
        For Each v In xCls_Object.V_Objects()
            ' The grid's columns are named by caption, so the caption finds the column; Contains
            ' skips columns the grid lacks.
            If v.List_View = ERP.Public.EMVC.V_Object.List_View_Type.Hide AndAlso MSH.Grid.Columns.Contains(v.Caption) Then MSH.Grid.Columns(v.Caption).Visible = False
        Next
    End Sub

    Private Sub MSH_Z_Find(Sender As ERP.Tools.UC_Grid) Handles MSH.Z_Find
        ' Read before refilling so that SMA_Classes searches in the newly chosen column.
        Find_Index = MSH.CMB_Find.SelectedIndex
        Fill_List()
    End Sub

    ''' <summary>The key of a listed row, read from the column captioned as the key.</summary>
    Private Function Row_Code(r As DataRow) As Double
        ' Listed columns carry captions, so the key column is found through the key's V_Object.
        ' Appending "" makes DBNull read as 0: a cell "17" gives 17 and an empty cell gives 0.
        Return Val(r(xCls_Object.Find_V_Object(xCls_Object.Z_Name_PK).Caption) & "")
    End Function

    Private Sub MSH_Z_Row_DoubleClick(Sender As ERP.Tools.UC_Grid, Row As DataRow) Handles MSH.Z_Row_DoubleClick
        ' Choosing takes priority over editing; a double click does nothing when neither button is
        ' shown.
        If Cmd_Select.Visible Then
            Cmd_Select.PerformClick()
        ElseIf Cmd_Edit.Visible Then
            Cmd_Edit.PerformClick()
        End If
    End Sub

    Friend Sub Cmd_Select_Click(sender As Object, e As EventArgs) Handles Cmd_Select.Click
        If IS_Multi_Select Then
            For Each r In MSH.Selected_Rows()
                Dim xPA As New ERP.Data.Data_ParametrCollection
                xPA.Add("@Code_Data", SqlDbType.Float, Row_Code(r))
                Chosen_Codes.Add(Row_Code(r))
                ' Appending "" turns a missing caption into an empty string, which keeps the name
                ' list aligned with the codes.
                Chosen_Names.Add(Data_Find_Data_PR("SELECT " & xCls_Object.Z_Name_Caption & " FROM " & xCls_Object.Z_Name_Table & " WHERE " & xCls_Object.Z_Name_PK & " = @Code_Data", xPA) & "")
            Next
            If Chosen_Codes.Count > 0 Then Chosen_Code = Chosen_Codes(0)
        ElseIf MSH.Current_Row IsNot Nothing Then
            Chosen_Code = Row_Code(MSH.Current_Row)
        End If
        ' Setting DialogResult ends the modal loop, and control returns to the constructor.
        If Chosen_Code <> 0 Then DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The model's form, built by its constructor whose first parameter is the record's code; its
    ''' other parameters keep their defaults.
    ''' </summary>
    Friend Function New_Edit_Form(Code_Data As Double) As System.Windows.Forms.Form
        ' Uses the first constructor returned whose first parameter name starts with Code_. For
        ' Form_C_Reservation the arguments become (code, 0, Nothing).
        For Each c In Form_Type.GetConstructors()
            Dim p = c.GetParameters()
            If p.Length = 0 OrElse Not p(0).Name.StartsWith("Code_") Then Continue For
            ' Reflection treats Nothing as the default value of a value-type parameter that has no
            ' default.
            Dim Args As Object() = p.Select(Function(x) If(x.HasDefaultValue, x.DefaultValue, Nothing)).ToArray()
            ' Converts the key to the parameter's type, for example 17.0 to Long 17.
            Args(0) = Convert.ChangeType(Code_Data, p(0).ParameterType)
            Return c.Invoke(Args)
        Next
        Return Nothing
    End Function

    Private Sub Open_Form(Code_Data As Double)
        Using Mofrm = New_Edit_Form(Code_Data)
            ' Exit Sub leaves through the Using block, so Fill_List is skipped when no form was
            ' built.
            If Mofrm Is Nothing Then Exit Sub
            Mofrm.ShowDialog(Me)
        End Using
        ' Refills whether or not the form saved anything.
        Fill_List()
    End Sub

    Private Sub Cmd_New_Click(sender As Object, e As EventArgs) Handles Cmd_New.Click
        ' Code 0 opens the model's form for a new record.
        Open_Form(0)
    End Sub

    Private Sub Cmd_Edit_Click(sender As Object, e As EventArgs) Handles Cmd_Edit.Click
        If MSH.Current_Row IsNot Nothing Then Open_Form(Row_Code(MSH.Current_Row))
    End Sub

    Private Sub Cmd_Delete_Click(sender As Object, e As EventArgs) Handles Cmd_Delete.Click
        If MSH.Current_Row Is Nothing Then Exit Sub
        If MsgBox("ردیف انتخاب شده حذف شود؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim xPA As New ERP.Data.Data_ParametrCollection
        xPA.Add("@Code_Data", SqlDbType.Float, Row_Code(MSH.Current_Row))
        ' The key is sent as a parameter; on failure the grid is left unchanged and Last_Error is
        ' shown.
        If Data_Data_PR("DELETE FROM " & xCls_Object.Z_Name_Table & " WHERE " & xCls_Object.Z_Name_PK & " = @Code_Data", xPA) Then
            Fill_List()
        Else
            MsgBox(Public_Data.Last_Error, MsgBoxStyle.Exclamation, Text)
        End If
    End Sub
End Class
End Namespace
