' Stand-in for the maker's framework (ERP.Data): rewrites the T-SQL that this project's SQL uses
' into PostgreSQL. Only these constructs are rewritten: [brackets], CREATE OR ALTER, TOP n,
' CONVERT(VARCHAR(n), x, 108) and DATEPART(part, x). ISNULL, IIF, LEN, LTRIM of a number,
' year/month/day, DATETIMEFROMPARTS and string + are functions and operators on the PostgreSQL
' side (TSql_Compat.sql). Unquoted names fold to lower case there, as the schema's names do.
Imports System.Text.RegularExpressions

Namespace ERP.Data

    Public Module Data_TSql

        Public Function To_PostgreSQL(SQL As String) As String
            If String.IsNullOrEmpty(SQL) Then Return SQL
            ' String literals are set aside so that nothing inside them is rewritten.
            Dim xLiterals As New List(Of String)
            Dim xSQL As String = Regex.Replace(SQL, "N?'(?:[^']|'')*'",
                Function(m)
                    xLiterals.Add(m.Value)
                    Return ChrW(1) & (xLiterals.Count - 1) & ChrW(1)
                End Function)

            xSQL = Regex.Replace(xSQL, "\[([^\]]*)\]", "$1")
            xSQL = Regex.Replace(xSQL, "\bCREATE\s+OR\s+ALTER\b", "CREATE OR REPLACE", RegexOptions.IgnoreCase)
            xSQL = Regex.Replace(xSQL, "\bCONVERT\s*\(\s*N?VARCHAR\s*\(\s*(\d+)\s*\)\s*,\s*([^,()]+?)\s*,\s*108\s*\)",
                                 "substr(to_char($2, 'HH24:MI:SS'), 1, $1)", RegexOptions.IgnoreCase)
            xSQL = Regex.Replace(xSQL, "\bDATEPART\s*\(\s*(\w+)\s*,", "datepart('$1',", RegexOptions.IgnoreCase)
            xSQL = Rewrite_Top(xSQL)

            Return Regex.Replace(xSQL, ChrW(1) & "(\d+)" & ChrW(1), Function(m) xLiterals(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>
        ''' SELECT TOP n ... becomes SELECT ... LIMIT n, the LIMIT closing the query that holds the
        ''' TOP: before the parenthesis that ends its subquery, or at the end. Later ones go first,
        ''' so an inner query is closed before the one around it is measured.
        ''' </summary>
        Private Function Rewrite_Top(SQL As String) As String
            Dim xMatches = Regex.Matches(SQL, "\bSELECT(\s+DISTINCT)?\s+TOP\s*\(?\s*(\d+)\s*\)?", RegexOptions.IgnoreCase)
            For i As Integer = xMatches.Count - 1 To 0 Step -1
                Dim m As Match = xMatches(i)
                Dim xEnd As Integer = m.Index + m.Length
                Dim xDepth As Integer = 0
                Dim j As Integer = xEnd
                Do While j < SQL.Length
                    Dim c As Char = SQL(j)
                    If c = "("c Then
                        xDepth += 1
                    ElseIf c = ")"c Then
                        If xDepth = 0 Then Exit Do
                        xDepth -= 1
                    ElseIf c = ";"c AndAlso xDepth = 0 Then
                        Exit Do
                    End If
                    j += 1
                Loop
                SQL = SQL.Substring(0, m.Index) & "SELECT" & m.Groups(1).Value & " " &
                      SQL.Substring(xEnd, j - xEnd) & " LIMIT " & m.Groups(2).Value & SQL.Substring(j)
            Next
            Return SQL
        End Function
    End Module

End Namespace
