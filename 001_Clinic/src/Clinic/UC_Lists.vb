' Loads the list control's model class from Table_Type.
Imports Clinic.Z_Models

Namespace Clinic
Public Class UC_Lists
    Inherits ERP.Tools.UC_Lists

    Public Property Table_Type As Clinic.Z_Models.MVC_Classes.Table_Type

    Private Sub UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero Table_Type converts to False, so MVC_Classes keeps its inherited value.
        If Table_Type Then
            MVC_Classes = Mdl_Public.Load_Class(Table_Type)
        End If
    End Sub
End Class
End Namespace
