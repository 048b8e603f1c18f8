Imports System.Text.RegularExpressions
Imports ERP.Data
Imports ERP.Public

Namespace Clinic
''' <summary>
''' Reads and writes the models' tables from their V_Object metadata: Z_Name_Table, Z_Name_PK,
''' Z_Name_Caption and each V_Object's DB_Name and Caption. A DB_Name that is not a plain column
''' name is a SQL expression (a virtual column): it is read, never written. Every call returns
''' False or Nothing when the database refuses it; Last_Error keeps the reason.
''' </summary>
Module Public_Data
    ''' <summary>The database that the program's settings name, and DDL run on it.</summary>
    Public Class Class_WS_Data
        Public E_Data As New Data_Connection With {
            .db_ServerName = My.Settings.db_ServerName,
            .db_Name = My.Settings.db_Name,
            .db_UserName = My.Settings.db_UserName,
            .db_Password = My.Settings.db_Password}

        Public Function WS_Data_Data_PR(SQL As String) As Boolean
            Return Data_Data_PR(SQL, Nothing, 0)
        End Function
    End Class
    Public WS_Data As New Class_WS_Data
    Public Last_Error As String

    Private Function DB() As Data_Access
        Return New Data_Access(WS_Data.E_Data)
    End Function

    Private Sub Set_Error(ex As Exception)
        Last_Error = ex.Message
        Trace.WriteLine("Public_Data: " & ex.Message)
    End Sub

    ''' <summary>The model's columns in declaration order.</summary>
    Private Function Fields(xCls As EMVC) As List(Of EMVC.V_Object)
        Return xCls.V_Objects().FindAll(Function(v) Not String.IsNullOrEmpty(v.DB_Name))
    End Function

    Private Function Is_Virtual(v As EMVC.V_Object) As Boolean
        Return v.Is_Virtual OrElse Not Regex.IsMatch(v.DB_Name, "^\w+$")
    End Function

    Private Function Is_Key(xCls As EMVC, v As EMVC.V_Object) As Boolean
        Return String.Equals(v.DB_Name, xCls.Z_Name_PK, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>The FROM part; the outer row keeps the name the virtual columns use for it.</summary>
    Private Function From_Table(xCls As EMVC) As String
        Dim xTMP As String = xCls.Table_TMP
        If String.IsNullOrEmpty(xTMP) OrElse String.Equals(xTMP, xCls.Z_Name_Table, StringComparison.OrdinalIgnoreCase) Then Return " FROM " & xCls.Z_Name_Table
        Return " FROM " & xCls.Z_Name_Table & " " & xTMP
    End Function

    ''' <summary>A filter that starts with WHERE stays; any other (" AND ...") follows WHERE 1=1.</summary>
    Private Function Where_Text(SQL_Where As String) As String
        If String.IsNullOrWhiteSpace(SQL_Where) Then Return ""
        If SQL_Where.TrimStart().StartsWith("WHERE", StringComparison.OrdinalIgnoreCase) Then Return " " & SQL_Where
        Return " WHERE 1=1 " & SQL_Where
    End Function

    ''' <summary>Every column, stored and virtual, named by its caption.</summary>
    Private Function Caption_Select(xCls As EMVC, Top_Count As String, IS_Multi_Select As Boolean) As String
        Dim xTop As String = Regex.Match(Top_Count & "", "\d+").Value
        Dim xSQL As String = "SELECT " & If(xTop <> "" AndAlso Val(xTop) > 0, "TOP " & xTop & " ", "")
        Dim xCols As New List(Of String)
        If IS_Multi_Select Then xCols.Add("false AS ""انتخاب""")
        For Each v In Fields(xCls)
            xCols.Add(v.DB_Name & " AS """ & (v.Caption & "").Replace("""", """""") & """")
        Next
        Return xSQL & String.Join(", ", xCols) & From_Table(xCls)
    End Function

    ''' <summary>Fills the model's values from the row whose key is Code_Data.</summary>
    Public Function Data_Get(xCls As EMVC, Code_Data As Double, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing) As Boolean
        Try
            Dim xFields = Fields(xCls)
            Dim xPA As New Data_ParametrCollection
            xPA.Add("@Code_Data", SqlDbType.Float, Code_Data)
            Dim Dt As DataTable = DB.Get_Table("SELECT " & String.Join(", ", xFields.Select(Function(v) v.DB_Name)) & From_Table(xCls) &
                                               " WHERE " & xCls.Z_Name_PK & " = @Code_Data", xPA)
            If Dt.Rows.Count = 0 Then Return False
            For i As Integer = 0 To xFields.Count - 1
                Dim x As Object = Dt.Rows(0)(i)
                xFields(i).Value = If(IsDBNull(x), Nothing, x)
            Next
            Return True
        Catch ex As Exception
            Set_Error(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Code_Data 0 inserts the model's stored values (an identity key, or one left empty, comes
    ''' from the database) and returns the new key through ID_IDENTITY; any other Code_Data updates
    ''' that row and ID_IDENTITY is 0.
    ''' </summary>
    Public Function Data_Set(xCls As EMVC, Code_Data As Double, Optional p3 As Object = Nothing, Optional ByRef ID_IDENTITY As Double = 0) As Boolean
        Try
            Dim xPA As New Data_ParametrCollection
            Dim xCols As New List(Of String), xVals As New List(Of String)
            For Each v In Fields(xCls)
                If Is_Virtual(v) Then Continue For
                Dim xValue As Object = v.Value
                If Is_Key(xCls, v) AndAlso (Code_Data <> 0 OrElse xCls.IS_Identity OrElse xValue Is Nothing OrElse IsDBNull(xValue)) Then Continue For
                If Code_Data = 0 AndAlso (xValue Is Nothing OrElse IsDBNull(xValue)) Then Continue For
                xPA.Add("@p" & xCols.Count, v.SqlType, xValue)
                xCols.Add(v.DB_Name)
                xVals.Add("@p" & xVals.Count)
            Next
            If Code_Data = 0 Then
                Dim xID As Object = DB.Get_Scalar("INSERT INTO " & xCls.Z_Name_Table & " (" & String.Join(", ", xCols) & ") VALUES (" &
                                                  String.Join(", ", xVals) & ") RETURNING " & xCls.Z_Name_PK, xPA)
                ID_IDENTITY = CDbl(xID)
                Return True
            End If
            xPA.Add("@Code_Data", SqlDbType.Float, Code_Data)
            ID_IDENTITY = 0
            Return DB.Execute("UPDATE " & xCls.Z_Name_Table & " SET " & String.Join(", ", xCols.Select(Function(c, i) c & " = " & xVals(i))) &
                              " WHERE " & xCls.Z_Name_PK & " = @Code_Data", xPA) > 0
        Catch ex As Exception
            Set_Error(ex)
            Return False
        End Try
    End Function

    ''' <summary>The next key: the largest stored key plus one.</summary>
    Public Function Data_Max(xCls As EMVC, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing) As Double
        Try
            Return CDbl(DB.Get_Scalar("SELECT COALESCE(MAX(" & xCls.Z_Name_PK & "), 0) + 1 FROM " & xCls.Z_Name_Table))
        Catch ex As Exception
            Set_Error(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The rows that pass SQL_Where (" AND ..." with the parameters in xPA), in SQL_Order, at most
    ''' Top_Count of them, each column named by its caption. IS_Multi_Select puts a selection
    ''' column first.
    ''' </summary>
    Public Function Data_List(xCls As EMVC, ByRef Dt As DataTable, Optional SQL_Where As String = Nothing, Optional xPA As Data_ParametrCollection = Nothing,
                              Optional SQL_Order As String = Nothing, Optional Top_Count As String = Nothing, Optional p7 As Object = Nothing,
                              Optional IS_Multi_Select As Boolean = False) As Boolean
        Try
            Dt = DB.Get_Table(Caption_Select(xCls, Top_Count, IS_Multi_Select) & Where_Text(SQL_Where) & " " & SQL_Order, xPA)
            Return True
        Catch ex As Exception
            Set_Error(ex)
            Return False
        End Try
    End Function

    ''' <summary>The rows of SQL_Where (which starts with WHERE, or is empty), columns named by caption.</summary>
    Public Function Data_Get_DBL_Caption(xCls As EMVC, ByRef Dt As DataTable, Optional p3 As Object = Nothing, Optional SQL_Where As String = Nothing) As Boolean
        Return Data_List(xCls, Dt, SQL_Where)
    End Function

    ''' <summary>The captions (Z_Name_Caption) of the rows whose Field equals Value and that pass SQL_Option.</summary>
    Public Function Data_List_Name(xCls As EMVC, Field As EMVC.V_Object, Value As String, Optional SQL_Option As String = Nothing) As List(Of String)
        Try
            Dim xPA As New Data_ParametrCollection
            xPA.Add("@Value", SqlDbType.NVarChar, Value)
            Dim Dt As DataTable = DB.Get_Table("SELECT " & xCls.Z_Name_Caption & From_Table(xCls) & " WHERE " & Field.DB_Name & " = @Value " & SQL_Option, xPA)
            Return Dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList
        Catch ex As Exception
            Set_Error(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>Code (column 0) and caption (column 1) of the rows of a table type that pass SQL_Option.</summary>
    Public Function Data_Fill_Combo(Table As Integer, ByRef Dt As DataTable, Optional SQL_Option As String = Nothing, Optional p4 As Object = Nothing) As Boolean
        Try
            Dim xCls As EMVC = Z_Models.Mdl_Public.Load_Class(Table)
            Dt = DB.Get_Table("SELECT " & xCls.Z_Name_PK & ", " & xCls.Z_Name_Caption & " AS Name" & From_Table(xCls) & Where_Text(SQL_Option) &
                              " ORDER BY " & xCls.Z_Name_PK)
            Return True
        Catch ex As Exception
            Set_Error(ex)
            Return False
        End Try
    End Function

    ''' <summary>The first value that the SQL returns, or Nothing.</summary>
    Public Function Data_Find_Data_PR(SQL As String, xPA As Data_ParametrCollection, Optional p3 As Object = Nothing) As Object
        Try
            Return DB.Get_Scalar(SQL, xPA)
        Catch ex As Exception
            Set_Error(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>Runs a statement; ID_Result is the number of rows it changed.</summary>
    Public Function Data_Data_PR(SQL As String, xPA As Data_ParametrCollection, Optional ByRef ID_Result As Double = 0) As Boolean
        Try
            ID_Result = DB.Execute(SQL, xPA)
            Return True
        Catch ex As Exception
            Set_Error(ex)
            Return False
        End Try
    End Function

    ''' <summary>The stored picture's bytes, or Nothing.</summary>
    Public Function Data_Load_Picture(Code_Picture As Long) As Object
        Dim xPic As New Z_Models.S_Picture
        If Code_Picture = 0 OrElse Not Data_Get(xPic, Code_Picture) Then Return Nothing
        Return xPic.PictureData.Value
    End Function

    ''' <summary>
    ''' Stores the picture (bytes or an Image) in S_Picture, updating Code_Picture when it is set;
    ''' returns the picture's code (0 when there is none, or on failure).
    ''' </summary>
    Public Function Data_Save_Picture(Picture As Object, Code_Picture As Long, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing,
                                      Optional p5 As Object = Nothing, Optional p6 As Object = Nothing) As Long
        If TypeOf Picture Is Image Then
            Using xStream As New IO.MemoryStream
                CType(Picture, Image).Save(xStream, Imaging.ImageFormat.Png)
                Picture = xStream.ToArray
            End Using
        End If
        If Picture Is Nothing AndAlso Code_Picture = 0 Then Return 0
        Dim xPic As New Z_Models.S_Picture
        xPic.Code_S_Picture.Value = If(Code_Picture = 0, Nothing, CObj(Code_Picture))
        xPic.PictureData.Value = Picture
        xPic.MimeType.Value = "image/png"
        xPic.Date_Update.Value = Now
        Dim ID_IDENTITY As Double
        If Not Data_Set(xPic, Code_Picture, Nothing, ID_IDENTITY) Then Return 0
        Return Code_Picture + CLng(ID_IDENTITY)
    End Function
End Module
End Namespace
