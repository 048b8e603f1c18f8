' Builds a tree-backed list control. The constructor hooks the name, data-set, max-code, delete
' and list-name events. A click disables the control and opens ERP.Tools.frm_ERP_Tree with it. The
' code-lookup and save events answer with fixed results.
Namespace Clinic
Public Class UC_Tree : Inherits UC_Lists

    Public Sub New()

        AddHandler Z_Get_Data_Name, AddressOf UC_Evet_Get_Data_Name
        AddHandler Z_Get_Data_Set, AddressOf UC_Evet_Get_Data_Set
        AddHandler Z_Get_Max_Code, AddressOf UC_Evet_Get_Max_Code
        AddHandler Z_Delete_Data_By_Code, AddressOf UC_Evet_Delete_By_Code
        AddHandler Z_Get_List_Name, AddressOf UC_Evet_Get_List_Name

    End Sub
    Private Sub UC_Tree_Z_Click(ByVal Sender As Object, ByRef xCode As Long) Handles MyBase.Z_Click

        ' Nothing in this class turns Enabled back on after the click.
        Me.Enabled = False
        Dim f As Object = New ERP.Tools.frm_ERP_Tree(Me, xCode, xCode)
    End Sub
    Private Sub UC_Tree_Z_Get_Data_Code_By_NG(ByVal sender As Object, _
                                                      ByVal NG_Data As String, _
                                                      ByRef Code_Data As Double, _
                                                      ByRef Code_Data_NG As Double) Handles MyBase.Z_Get_Data_Code_By_NG
        ' Every lookup gives code 101 and NG code 0, whatever NG_Data contains.
        Code_Data = 101
        Code_Data_NG = 0
    End Sub
    Private Sub UC_Tree_Z_Save_Data(ByVal sender As Object, _
                                           ByVal Code_Data As Double, _
                                           ByVal Name_Data As String, _
                                           ByVal Code_GH As Double, _
                                           ByRef IS_OK As Boolean) Handles MyBase.Z_Save_Data
        ' Saves report success without using the code, name or GH value passed in.
        IS_OK = True
    End Sub

End Class
End Namespace
