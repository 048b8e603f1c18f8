Imports ERP.Data
Imports ERP.Public

Namespace Clinic
''' <summary>
''' The lookup controls' data work, through Public_Data. A UC_Lists (UC_Branch, UC_SH, UC_Tree)
''' lists the rows of its MVC_Classes' table by key and caption; a UC_SubChild or UC_SubChild_Multi
''' lists the SUB_Child rows of its Child_Type_ID by Code_SC and Name_SC.
''' </summary>
Module UC_Events
    ''' <summary>
    ''' Used only for the SUB_Child table and column names; no shown code here gives it a value.
    ''' </summary>
    Private ReadOnly xSC As New Z_Models.Sub_Child

    Private Function Param(Name As String, Value As Object, Optional xPA As Data_ParametrCollection = Nothing) As Data_ParametrCollection
        If xPA Is Nothing Then xPA = New Data_ParametrCollection
        xPA.Add(Name, If(TypeOf Value Is String, SqlDbType.NVarChar, SqlDbType.Float), Value)
        Return xPA
    End Function

    ''' <summary>The SUB_Child rows of the sender's kind, with one more filter.</summary>
    Private Function SC_Find(Sender As Object, Column As String, Where As String, Optional Name As String = "@Code_Data", Optional Value As Object = Nothing) As Object
        ' Sender is late-bound, so it must have a Child_Type_ID at run time. Where must be empty
        ' or begin with " AND ". The second parameter is added only when Value is given, and its
        ' name defaults to "@Code_Data".
        Dim xPA As Data_ParametrCollection = Param("@Noe", CDbl(Sender.Child_Type_ID))
        If Value IsNot Nothing Then Param(Name, Value, xPA)
        Return Public_Data.Data_Find_Data_PR("SELECT " & Column & " FROM " & xSC.Z_Name_Table & " WHERE " & xSC.Noe_SC.DB_Name & " = @Noe" & Where, xPA)
    End Function

    Private Function Lists_Find(Sender As Object, Column As String, Where_Column As String, Value As Object) As Object
        Dim xCls As EMVC = Sender.MVC_Classes
        If xCls Is Nothing Then Return Nothing
        Return Public_Data.Data_Find_Data_PR("SELECT " & Column & " FROM " & xCls.Z_Name_Table & " WHERE " & Where_Column & " = @Value", Param("@Value", Value))
    End Function

    ''' <summary>
    ''' Reads the caption column of the row whose primary key is Code_Data. Appending "" turns a
    ''' missing row into "". With no class, Name_Data keeps its old value.
    ''' </summary>
    Sub UC_Evet_Get_Data_Name(Sender As Object, Code_Data As Double, ByRef Name_Data As String)
        Dim xCls As EMVC = Sender.MVC_Classes
        If xCls IsNot Nothing Then Name_Data = Lists_Find(Sender, xCls.Z_Name_Caption, xCls.Z_Name_PK, Code_Data) & ""
    End Sub

    ''' <summary>
    ''' For a UC_SubChild, the name is matched only within the sender's kind; other senders match
    ''' their class's caption column. Val of Nothing &amp; "" gives 0, so an unknown name yields
    ''' Code_Data = 0.
    ''' </summary>
    Sub UC_Evet_Get_Data_Code_By_Name(Sender As Object, Name_Data As String, ByRef Code_Data As Double)
        Dim x As Object
        If TypeOf Sender Is ERP.Tools.UC_SubChild Then
            x = SC_Find(Sender, xSC.Code_SC.DB_Name, " AND " & xSC.Name_SC.DB_Name & " = @Name_Data", "@Name_Data", Name_Data)
        Else
            Dim xCls As EMVC = Sender.MVC_Classes
            If xCls Is Nothing Then Exit Sub
            x = Lists_Find(Sender, xCls.Z_Name_PK, xCls.Z_Name_Caption, Name_Data)
        End If
        Code_Data = Val(x & "")
    End Sub

    ''' <summary>
    ''' A UC_SubChild reuses the SUB_Child list and discards its codes. Other senders take column
    ''' index 1 of the combo table. List_Name stays unchanged when Table_Type is 0 or the fill
    ''' fails.
    ''' </summary>
    Sub UC_Evet_Get_List_Name(Sender As Object, ByRef List_Name As List(Of String))
        Dim Dt As DataTable = Nothing
        If TypeOf Sender Is ERP.Tools.UC_SubChild Then
            UC_SubChild_Z_Get_Name_List(Sender, New List(Of Long), List_Name)
        ElseIf Sender.Table_Type <> 0 AndAlso Public_Data.Data_Fill_Combo(Sender.Table_Type, Dt) Then
            List_Name = Dt.Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString).ToList
        End If
    End Sub

    Sub UC_Evet_Get_Data_Set(Sender As Object, Code_Data As Double, ByRef Dt As DataTable)
        Dim xCls As EMVC = Sender.MVC_Classes
        If xCls IsNot Nothing Then Public_Data.Data_List(xCls, Dt, " AND " & xCls.Z_Name_PK & " = @Code_Data", Param("@Code_Data", Code_Data))
    End Sub

    Sub UC_Evet_Get_Max_Code(Sender As Object, ByRef Code_Data As Double)
        If Sender.MVC_Classes IsNot Nothing Then Code_Data = Public_Data.Data_Max(Sender.MVC_Classes)
    End Sub

    Sub UC_Evet_Delete_By_Code(Sender As Object, Code_Data As Double, ByRef IS_OK As Boolean)
        Dim xCls As EMVC = Sender.MVC_Classes
        If xCls IsNot Nothing Then IS_OK = Public_Data.Data_Data_PR("DELETE FROM " & xCls.Z_Name_Table & " WHERE " & xCls.Z_Name_PK & " = @Code_Data", Param("@Code_Data", Code_Data))
    End Sub

    Sub UC_SubChild_Z_Get_Data_Name(Sender As Object, Code_Data As Double, ByRef Name_Data As String)
        Name_Data = SC_Find(Sender, xSC.Name_SC.DB_Name, " AND " & xSC.Code_SC.DB_Name & " = @Code_Data", , Code_Data) & ""
    End Sub

    ''' <summary>
    ''' Rows come ordered by Code_SC and each row adds to both lists, so Data_Code(i) and
    ''' Data_Name(i) describe the same row. Values are read by Caption, the alias that list queries
    ''' give. Items are appended; the lists are never cleared.
    ''' </summary>
    Sub UC_SubChild_Z_Get_Name_List(Sender As Object, ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String))
        Dim Dt As DataTable = Nothing
        If Not Public_Data.Data_List(xSC, Dt, " AND " & xSC.Noe_SC.DB_Name & " = @Noe", Param("@Noe", CDbl(Sender.Child_Type_ID)), " ORDER BY " & xSC.Code_SC.DB_Name) Then Exit Sub
        For Each r As DataRow In Dt.Rows
            Data_Code.Add(CLng(r(xSC.Code_SC.Caption)))
            Data_Name.Add(r(xSC.Name_SC.Caption) & "")
        Next
    End Sub

    ''' <summary>
    ''' The next free code is one above the highest Code_SC of this kind; codes 1, 2 and 5 give 6.
    ''' COALESCE makes an empty kind give 1.
    ''' </summary>
    Sub UC_SubChild_Z_Max_Code(Sender As Object, ByRef Code_Data As Double)
        Code_Data = Val(SC_Find(Sender, "COALESCE(MAX(" & xSC.Code_SC.DB_Name & "), 0) + 1", "") & "")
    End Sub

    Sub UC_SubChild_Z_Save_Data(Sender As Object, Code_Data As Double, Name_Data As String, ByRef IS_OK As Boolean)
        Dim xNew As New Z_Models.Sub_Child
        xNew.Code_SC.Value = Code_Data
        xNew.Noe_SC.Value = Sender.Child_Type_ID
        xNew.Name_SC.Value = Name_Data
        IS_OK = Public_Data.Data_Set(xNew, 0)
    End Sub

    ''' <summary>
    ''' Filtering on both kind and code leaves the same Code_SC in other kinds untouched.
    ''' </summary>
    Sub UC_SubChild_Z_Delete_Data_By_Code(Sender As Object, Code_Data As Double, ByRef IS_OK As Boolean)
        IS_OK = Public_Data.Data_Data_PR("DELETE FROM " & xSC.Z_Name_Table & " WHERE " & xSC.Noe_SC.DB_Name & " = @Noe AND " & xSC.Code_SC.DB_Name & " = @Code_Data",
                                         Param("@Code_Data", Code_Data, Param("@Noe", CDbl(Sender.Child_Type_ID))))
    End Sub

    ''' <summary>The SUB_Child list of the sender's kind; the chosen row's Code_SC comes back.</summary>
    Sub UC_SubChild_Z_SMA(Sender As Object, ByRef Code_Data As Double)
        ' SMA_Show returns the chosen row's ID_SC, or 0 when none was chosen, in which case
        ' Code_Data is left as it was. The kind is written into the filter as an integer literal,
        ' and the ID_SC is then mapped back to its Code_SC.
        Dim ID_SC As Double = SMA_Show(Z_Models.MVC_Classes.Table_Type.Sub_Child, " AND " & xSC.Noe_SC.DB_Name & " = " & CInt(Sender.Child_Type_ID))
        If ID_SC <> 0 Then Code_Data = Val(SC_Find(Sender, xSC.Code_SC.DB_Name, " AND " & xSC.ID_SC.DB_Name & " = @Code_Data", , ID_SC) & "")
    End Sub
End Module
End Namespace
