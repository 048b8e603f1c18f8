' Builds a list control whose constructor loads the class for Table_Type and hooks the shared data
' events. A click passes that class's Z_Type to SMA_Show and returns the resulting code through
' xCode.
Imports ERP.Data
Imports Clinic.Z_Models

Namespace Clinic
Public Class UC_SH : Inherits UC_Lists
    Public Sub New()
        MVC_Classes = Mdl_Public.Load_Class(Table_Type)
        AddHandler Z_Get_Data_Name, AddressOf UC_Evet_Get_Data_Name
        AddHandler Z_Get_Data_Set, AddressOf UC_Evet_Get_Data_Set
        AddHandler Z_Get_Max_Code, AddressOf UC_Evet_Get_Max_Code
        AddHandler Z_Get_Data_Code_By_Name, AddressOf UC_Evet_Get_Data_Code_By_Name
        AddHandler Z_Get_List_Name, AddressOf UC_Evet_Get_List_Name
    End Sub

    Private Sub UC_Z_Click(ByVal Sender As UC_Lists, ByRef xCode As Long) Handles MyBase.Z_Click
        xCode = SMA_Show(Sender.MVC_Classes.Z_Type)
    End Sub

End Class
End Namespace
