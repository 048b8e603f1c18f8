' Builds a multi-select list control bound to a table type. Its class is loaded at construction
' and again on Load once Table_Type is nonzero. The list-data event fills parallel code and name
' lists from Public_Data.Data_List.
Imports ERP.Data
Imports Clinic.Z_Models

Namespace Clinic
Public Class UC_List_Multi : Inherits ERP.Tools.UC_List_Multi


    Public Property Table_Type As Z_Models.MVC_Classes.Table_Type

    Private Sub UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Table_Type <> 0 Then
            MVC_Classes = Mdl_Public.Load_Class(Table_Type)
        End If
    End Sub
    ''' <summary>
    ''' When the constructor runs, Table_Type still holds its default of 0, so the class loaded here
    ''' is for type 0 until UC_Load replaces it.
    ''' </summary>
    Public Sub New()
        MVC_Classes = Mdl_Public.Load_Class(Table_Type)
    End Sub

    Private Sub UC_Z_Get_List_Data(ByVal Sender As UC_List_Multi, _
                                   ByRef IS_OK As Boolean, _
                                   ByRef Data_Code As Collections.Generic.List(Of Long), _
                                   ByRef Data_Name As Collections.Generic.List(Of String), _
                                   ByVal Col_2 As Integer) Handles MyBase.Z_Get_List_Data
        Dim dt As New DataTable
        If Sender.MVC_Classes Is Nothing Then
            Sender.MVC_Classes = Mdl_Public.Load_Class(Table_Type)
        End If
        IS_OK = Public_Data.Data_List(Sender.MVC_Classes, dt)
        If IS_OK = True Then
            ' Column 0 becomes the code and column 1 the name, appended in row order to the
            ' caller's lists. If Data_List fails, the lists are left untouched.
            For r = 0 To dt.Rows.Count - 1
                Data_Code.Add(CType(dt.Rows(r)(0), Long))
                Data_Name.Add(CType(dt.Rows(r)(1), String))
            Next
        End If
    End Sub
End Class
End Namespace
