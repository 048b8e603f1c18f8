' Stand-in for the maker's framework (ERP.Tools.frm_ERP_Tree): the picker window of the program's
' UC_Tree. It lists the names that the owner's Z_Get_List_Name gives, picks one (its code through
' Z_Get_Data_Code_By_NG) or adds one under the chosen name (Z_Get_Max_Code, Z_Save_Data), and hands
' the code to the owner. It shows itself from its constructor and enables the owner again on close.

Namespace ERP.Tools

    Public Class frm_ERP_Tree
        Inherits System.Windows.Forms.Form

        Private ReadOnly Owner_List As UC_Lists
        Private ReadOnly Tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Private ReadOnly Txt_New As New TextBox With {.Dock = DockStyle.Fill}
        Private WithEvents Btn_Add As New System.Windows.Forms.Button With {.Text = "جدید", .Dock = DockStyle.Right, .Width = 80}
        Private WithEvents Btn_OK As New System.Windows.Forms.Button With {.Text = "انتخاب", .Dock = DockStyle.Bottom, .Height = 34}

        Public Sub New(ByVal Owner As UC_Lists, ByVal Code As Long, ByVal Code2 As Long)
            Owner_List = Owner
            Text = Owner.Caption
            Font = Owner.Font
            Size = New Size(380, 460)
            StartPosition = FormStartPosition.CenterParent
            Dim Pnl_New As New Panel With {.Dock = DockStyle.Top, .Height = 30}
            Pnl_New.Controls.Add(Txt_New)
            Pnl_New.Controls.Add(Btn_Add)
            Controls.Add(Tree)
            Controls.Add(Pnl_New)
            Controls.Add(Btn_OK)
            For Each n As String In Owner.Get_List_Name()
                Tree.Nodes.Add(n)
            Next
            AddHandler Tree.NodeMouseDoubleClick, Sub() Btn_OK.PerformClick()
            ShowDialog(Owner.FindForm())
        End Sub

        Private Sub Btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_OK.Click
            If Tree.SelectedNode Is Nothing Then Exit Sub
            Dim Code_NG As Double
            Dim Code_Data As Double = Owner_List.Get_Code_By_NG(Tree.SelectedNode.Text, Code_NG)
            If Code_Data <> 0 Then Owner_List.Value = Code_Data
            Close()
        End Sub

        Private Sub Btn_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Add.Click
            Dim Name_Data As String = Txt_New.Text.Trim
            If Name_Data = "" Then Exit Sub
            Dim Code_GH As Double = 0, Code_NG As Double
            If Tree.SelectedNode IsNot Nothing Then Code_GH = Owner_List.Get_Code_By_NG(Tree.SelectedNode.Text, Code_NG)
            If Owner_List.Save_Data(Name_Data, Code_GH) = 0 Then Exit Sub
            Dim n As TreeNode = If(Tree.SelectedNode Is Nothing, Tree.Nodes.Add(Name_Data), Tree.SelectedNode.Nodes.Add(Name_Data))
            Tree.SelectedNode = n
            Txt_New.Clear()
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            Owner_List.Enabled = True
            MyBase.OnFormClosed(e)
        End Sub
    End Class

End Namespace
