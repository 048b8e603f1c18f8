' Stand-in for the maker's framework (ERP.Data): the SQL Server connection and command layer.
' SQL Server can't be had here, so it runs the program's SQL and parameters on PostgreSQL through
' Npgsql, after Data_TSql has rewritten the T-SQL this project uses.
Imports Npgsql
Imports NpgsqlTypes

Namespace ERP.Data

    ''' <summary>Connection settings in SQL Server style: db_ServerName is "host" or "host,port".</summary>
    Public Class Data_Connection
        Public Property db_ServerName As String
        Public Property db_Name As String
        Public Property db_UserName As String
        Public Property db_Password As String

        Public Function Connection_String() As String
            Dim xServer() As String = (db_ServerName & "").Split(","c)
            Dim xB As New NpgsqlConnectionStringBuilder With {
                .Host = xServer(0).Trim,
                .Database = db_Name,
                .Username = db_UserName,
                .Password = db_Password}
            If xServer.Length > 1 Then xB.Port = CInt(xServer(1).Trim)
            Return xB.ConnectionString
        End Function
    End Class

    ''' <summary>Runs SQL with parameters on the database that E_Data names. Errors are thrown.</summary>
    Public Class Data_Access
        Public Property E_Data As Data_Connection

        Public Sub New(E_Data As Data_Connection)
            Me.E_Data = E_Data
        End Sub

        ''' <summary>The rows of a query.</summary>
        Public Function Get_Table(SQL As String, Optional xPA As Data_ParametrCollection = Nothing) As DataTable
            Dim Dt As New DataTable
            Using xConn As New NpgsqlConnection(E_Data.Connection_String), xCmd = Create_Command(xConn, SQL, xPA)
                xConn.Open()
                Using xAdapter As New NpgsqlDataAdapter(xCmd)
                    xAdapter.Fill(Dt)
                End Using
            End Using
            Return Dt
        End Function

        ''' <summary>The first column of the first row, or Nothing.</summary>
        Public Function Get_Scalar(SQL As String, Optional xPA As Data_ParametrCollection = Nothing) As Object
            Using xConn As New NpgsqlConnection(E_Data.Connection_String), xCmd = Create_Command(xConn, SQL, xPA)
                xConn.Open()
                Dim xResult As Object = xCmd.ExecuteScalar()
                If IsDBNull(xResult) Then Return Nothing
                Return xResult
            End Using
        End Function

        ''' <summary>Runs a statement; returns the number of rows it changed.</summary>
        Public Function Execute(SQL As String, Optional xPA As Data_ParametrCollection = Nothing) As Integer
            Using xConn As New NpgsqlConnection(E_Data.Connection_String), xCmd = Create_Command(xConn, SQL, xPA)
                xConn.Open()
                Return xCmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Hands over the parameters the SQL names. Values go untyped, so PostgreSQL takes each as
        ''' the type its place in the SQL needs, as SQL Server converts them; dates and bytes keep
        ''' their own type, and an empty text is NULL.
        ''' </summary>
        Private Function Create_Command(xConn As NpgsqlConnection, SQL As String, xPA As Data_ParametrCollection) As NpgsqlCommand
            Dim xCmd As New NpgsqlCommand(Data_TSql.To_PostgreSQL(SQL), xConn)
            If xPA Is Nothing Then Return xCmd
            For Each xP As Data_Parametr In xPA
                Dim xName As String = xP.Name.TrimStart("@"c)
                If Not Text.RegularExpressions.Regex.IsMatch(SQL, "@" & xName & "\b", Text.RegularExpressions.RegexOptions.IgnoreCase) Then Continue For
                Dim xValue As Object = xP.Value
                Dim xParam As New NpgsqlParameter(xName, NpgsqlDbType.Unknown)
                If xValue Is Nothing OrElse IsDBNull(xValue) OrElse (TypeOf xValue Is String AndAlso CStr(xValue) = "") Then
                    xParam.Value = DBNull.Value
                ElseIf TypeOf xValue Is Date Then
                    xParam.NpgsqlDbType = NpgsqlDbType.Timestamp
                    xParam.Value = xValue
                ElseIf TypeOf xValue Is Byte() Then
                    xParam.NpgsqlDbType = NpgsqlDbType.Bytea
                    xParam.Value = xValue
                ElseIf TypeOf xValue Is Boolean Then
                    xParam.Value = If(CBool(xValue), "1", "0")
                ElseIf xP.DbType = SqlDbType.Bit AndAlso IsNumeric(xValue) AndAlso Val(xValue) < 0 Then
                    xParam.Value = "1" ' a ticked Checkbox gives -1, which a bit column stores as 1
                Else
                    xParam.Value = Convert.ToString(xValue, Globalization.CultureInfo.InvariantCulture)
                End If
                xCmd.Parameters.Add(xParam)
            Next
            Return xCmd
        End Function
    End Class

End Namespace
