' Holds the shared clinic user object and builds setting names by appending "Save_Setting" to an
' optional prefix.
Imports ERP

Namespace Clinic
Module Public_CLasse
    Function PM_Save_Setting(Optional PreText As String = Nothing) As String
        Return PreText & "Save_Setting"
    End Function
    Public E_Users As New Public_Users
End Module
End Namespace
