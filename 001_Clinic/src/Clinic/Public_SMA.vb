' Shared helpers for list screens. SMA_Show opens a Form_List picker for a table type and returns
' the code it yields. SMA_Classes turns a grid's two search boxes into SQL filter text plus the
' @STID and @STID2 parameters, runs the query through Data_List and loads the rows into the grid.
' MVC_Load_SQL copies a model class's generated SQL scripts to the clipboard, and SMA_Classes
' calls it when the option text is "2". Load_Dashboard opens the dashboard viewer either on a
' supplied DataSet or on the configured database.
Namespace Clinic
Module Public_SMA
    ''' <summary>
    ''' Return_Code starts at zero and is passed to the Form_List constructor together with the
    ''' selection lists. The value it holds once that constructor has run is returned after the form
    ''' is disposed.
    ''' </summary>
    Public Function SMA_Show(ByVal xTable_Type As Z_Models.MVC_Classes.Table_Type, Optional ByVal Z_SQL_Option As String = Nothing, Optional ByVal IS_View_Only As Boolean = False, Optional ByVal IS_Multi_Select As Boolean = False, Optional ByRef Code_Data_List As List(Of Long) = Nothing, Optional ByRef Data_Name_List As List(Of String) = Nothing) As Double
        Dim Return_Code As Double
        Dim Mofrm As New Form_List(xTable_Type, True, Return_Code, Z_SQL_Option, 0, IS_View_Only, IS_Multi_Select, Code_Data_List, Data_Name_List)
        Mofrm.Dispose()
        Return Return_Code
    End Function
    Public Sub SMA_Classes(ByRef MSH As ERP.Tools.UC_Grid, ByVal xCls_Object As ERP.Public.EMVC, Optional ByVal Z_SQL_Option As String = Nothing, Optional ByVal xPA As ERP.Data.Data_ParametrCollection = Nothing, Optional IS_Multi_Select As Boolean = False, Optional ByVal SelectedIndex As Integer = 1)
        If Z_SQL_Option = "2" Then
            MVC_Load_SQL(xCls_Object.Z_Type)
        End If
        ' These keep their default, SqlDbType.BigInt, unless a Find_SQL call sets them. They
        ' become the types of @STID and @STID2, and both parameters are added even when no filter
        ' text refers to them.
        Dim Type_ByRef As SqlDbType
        Dim Type_ByRef2 As SqlDbType
        If MSH.txt_Find.Text.Length > 0 Then
            xCls_Object.Fill_Find(MSH.CMB_Find, 0, Nothing)
            xCls_Object.Fill_Find(MSH.CMB_Find2, 0, Nothing)
        Else
            xCls_Object.Fill_Find(MSH.CMB_Find, SelectedIndex, Nothing)
            xCls_Object.Fill_Find(MSH.CMB_Find2, SelectedIndex, Nothing)
        End If
        Dim Find_SQL As String = Nothing
        Dim Find_SQL2 As String = Nothing
        If MSH.Z_Find_Text = "" Then
            Find_SQL = ""
        Else
            Find_SQL = xCls_Object.Find_SQL(MSH.CMB_Find.Text, Type_ByRef, MSH.CMB_Type1.Text, " AND ", "@STID")
        End If
        If MSH.Z_Find_Text2 = "" Then
            Find_SQL2 = ""
        Else
            ' The second condition is built only while its combo is visible, and it is joined with
            ' the operator chosen in CMB_And. The first condition is always joined with AND.
            If MSH.CMB_Find2.Visible = True Then Find_SQL2 = xCls_Object.Find_SQL(MSH.CMB_Find2.Text, Type_ByRef2, MSH.CMB_Type2.Text, MSH.CMB_And.Text, "@STID2")
        End If
        Dim pText As String
        ' A LIKE search wraps the text in wildcards, so "ali" becomes "%ali%". Other operators use
        ' the text unchanged.
        If MSH.CMB_Type1.Text = "LIKE" Then
            pText = "%" & MSH.Z_Find_Text & "%"
        Else
            pText = MSH.Z_Find_Text
        End If
        Dim pText2 As String
        If MSH.CMB_Type2.Text = "LIKE" Then
            pText2 = "%" & MSH.Z_Find_Text2 & "%"
        Else
            pText2 = MSH.Z_Find_Text2
        End If

        If xPA Is Nothing Then xPA = New ERP.Data.Data_ParametrCollection
        xPA.Add("@STID", Type_ByRef, pText, False, 0)
        xPA.Add("@STID2", Type_ByRef2, pText2, False, 0)
        ' Rows are sorted by the primary key column, with the sort direction text taken from the
        ' grid.
        Dim Z_SQL_Order As String = " Order By " & xCls_Object.Z_Name_PK & MSH.Z_ASC_String
        Dim MyDataTable As New DataTable
        ' The filter is the caller's option text followed by both find fragments. The grid is
        ' loaded only when Data_List reports success.
        If Data_List(xCls_Object, MyDataTable, Z_SQL_Option & " " & Find_SQL & " " & Find_SQL2, xPA, Z_SQL_Order, MSH.Top_Count_String, Nothing, IS_Multi_Select) Then MSH.Z_L_Data(MyDataTable, False, "", "", "")
        ' In multi-select mode the first column becomes an editable checkbox that acts as the row
        ' selector.
        If IS_Multi_Select = True Then
            MSH.Columns(0).ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
            MSH.ReadOnly(0) = False
            MSH.Columns(0).ActAsSelector = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the model class for the table type and places its table, save-parameter, ERP
    ''' save-parameter and load-parameter scripts on the clipboard in turn.
    ''' </summary>
    Public Sub MVC_Load_SQL(ByVal xTable_Type As Z_Models.MVC_Classes.Table_Type)
        Dim xCls_Object As New Z_Models.MVC_Classes
        xCls_Object = Z_Models.Mdl_Public.Load_Class(xTable_Type)
        Clipboard.SetText(xCls_Object.Create_Table)
        Clipboard.SetText(xCls_Object.Create_Save_Params())
        Clipboard.SetText(xCls_Object.Create_Save_Params_ERP())
        Clipboard.SetText(xCls_Object.Create_Load_Params())
    End Sub
    ''' <summary>
    ''' With a DataSet the viewer shows that data. Without one it gets a connection built from the
    ''' stored database settings and the Dashboard folder beside the executable. In both cases the
    ''' viewer opens modeless, owned by Meform.
    ''' </summary>
    Public Sub Load_Dashboard(ByVal Meform As Form, Optional myDataSet As DataSet = Nothing)
        If myDataSet IsNot Nothing Then
            Dim Mofrm As New ERP.Tools.frm_D_Viewer(myDataSet)
            Mofrm.Show(Meform)
        Else
            Dim xSQL_Conn As New ERP.Tools.Public_MDLS.SQL_Conn With {
            .db_Server = Public_Data.WS_Data.E_Data.db_ServerName,
            .db_Database = Public_Data.WS_Data.E_Data.db_Name,
            .db_Username = Public_Data.WS_Data.E_Data.db_UserName,
            .db_Pass = Public_Data.WS_Data.E_Data.db_Password
        }
            Dim Mofrm As New ERP.Tools.frm_D_Viewer(My.Application.Info.DirectoryPath & "\Dashboard\", xSQL_Conn)
            Mofrm.Show(Meform)
        End If
    End Sub
End Module
End Namespace
