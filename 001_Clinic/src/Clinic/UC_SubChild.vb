' Defines single- and multi-selection sub-child controls that both use a Sub_Child model and route
' their base-class data events to shared handlers in UC_Events. Each constructor attaches the
' handlers, and Load later passes Child_Type to the base control's Child_Type_ID. The multi
' variant attaches a name-list handler instead of the name and list-name lookups.
Imports Clinic.Z_Models

Namespace Clinic
Public Class UC_SubChild : Inherits ERP.Tools.UC_SubChild
    ''' <summary>
    ''' A separate Sub_Child instance from the one the constructor assigns to MVC_Classes.
    ''' </summary>
    Public xSub_Child As New Sub_Child
    Public Property Child_Type As MVC_Classes.Noe_Child

    Private Sub UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Copied at Load, not in the constructor, so a Child_Type set after construction is used.
        Child_Type_ID = Child_Type
    End Sub

    Public Sub New()
        MVC_Classes = New Sub_Child
        AddHandler Z_Get_Data_Code_By_Name, AddressOf UC_Events.UC_Evet_Get_Data_Code_By_Name
        AddHandler Z_Get_List_Name, AddressOf UC_Events.UC_Evet_Get_List_Name
        AddHandler Z_Save_Data, AddressOf UC_Events.UC_SubChild_Z_Save_Data
        AddHandler Z_SMA, AddressOf UC_Events.UC_SubChild_Z_SMA
        AddHandler Z_Max_Code, AddressOf UC_Events.UC_SubChild_Z_Max_Code
        AddHandler Z_Delete_Data_By_Code, AddressOf UC_Events.UC_SubChild_Z_Delete_Data_By_Code
        AddHandler Z_Get_Data_Name, AddressOf UC_Events.UC_SubChild_Z_Get_Data_Name
    End Sub

End Class

Public Class UC_SubChild_Multi : Inherits ERP.Tools.UC_SubChild_Multi
    Public xSub_Child As New Sub_Child
    Public Property Child_Type As MVC_Classes.Noe_Child

    Private Sub UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        Child_Type_ID = Child_Type
    End Sub

    Public Sub New()
        MVC_Classes = New Sub_Child
        AddHandler Z_Save_Data, AddressOf UC_Events.UC_SubChild_Z_Save_Data
        AddHandler Z_SMA, AddressOf UC_Events.UC_SubChild_Z_SMA
        AddHandler Z_Max_Code, AddressOf UC_Events.UC_SubChild_Z_Max_Code
        AddHandler Z_Delete_Data_By_Code, AddressOf UC_Events.UC_SubChild_Z_Delete_Data_By_Code
        AddHandler Z_Get_Name_List, AddressOf UC_Events.UC_SubChild_Z_Get_Name_List
    End Sub
End Class
End Namespace
