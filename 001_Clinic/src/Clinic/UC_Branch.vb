' Builds a list control fixed to the branch table. The constructor sets Table_Type, loads its
' class and hooks the data events to the UC_Evet_* handlers. On Load, the control's value defaults
' to the current branch code from the main settings.
Imports ERP.Data
Imports Clinic.Z_Models

Namespace Clinic
Public Class UC_Branch : Inherits UC_Lists
    Sub New()
        Table_Type = Z_Models.MVC_Classes.Table_Type.S_Branch
        ' Table_Type must be assigned first, because Load_Class reads it here.
        MVC_Classes = Mdl_Public.Load_Class(Table_Type)
        AddHandler Z_Get_Data_Name, AddressOf UC_Evet_Get_Data_Name
        AddHandler Z_Get_Data_Set, AddressOf UC_Evet_Get_Data_Set
        AddHandler Z_Get_Max_Code, AddressOf UC_Evet_Get_Max_Code
        AddHandler Z_Get_Data_Code_By_Name, AddressOf UC_Evet_Get_Data_Code_By_Name
        AddHandler Z_Get_List_Name, AddressOf UC_Evet_Get_List_Name
    End Sub
    Public Property Table_Type As Z_Models.MVC_Classes.Table_Type
    ''' <summary>
    ''' The code that SMA_Show returns for the class's Z_Type is sent back to the caller through
    ''' xCode.
    ''' </summary>
    Private Sub UC_Z_Click(ByVal Sender As UC_Lists, ByRef xCode As Long) Handles MyBase.Z_Click
        xCode = SMA_Show(Sender.MVC_Classes.Z_Type)
    End Sub

    Private Sub UC_Branch_Load(sender As Object, e As EventArgs) Handles Me.Load
        Value = Public_Main.Setting_Branch.Code_Branch.Value_NotNull
    End Sub
End Class
End Namespace
