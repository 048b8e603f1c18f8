' Stand-in for the maker's framework (ERP.Tools.Form_Save): the base of the program's edit forms.
' A bottom group holds Save (save and close), Save2 (save and stay) and Exit. Saving raises Z_Save;
' the form validates and calls S_Data_Public, which raises Z_S_Data for the form to write its record.
' A good save closes with DialogResult.Yes, or stays and reloads the saved record; a failed one says
' so in the group and keeps the form open.

Namespace ERP.Tools

    Public Class Form_Save
        Inherits Form

        Public WithEvents GroupBox1 As New GroupBox With {.Location = New Point(3, 200), .Size = New Size(835, 68)}
        Public WithEvents CmdSave As New Button With {.Text = "ذخیره", .Location = New Point(691, 24), .Size = New Size(140, 36)}
        Public WithEvents CmdSave2 As New Button With {.Text = "ذخیره و ادامه", .Location = New Point(537, 24), .Size = New Size(140, 36)}
        Public WithEvents CmdExit As New Button With {.Text = "خروج", .Location = New Point(8, 24), .Size = New Size(100, 36)}
        Private ReadOnly Lbl_Result As New Label With {.AutoSize = True, .Location = New Point(156, 4), .Visible = False}

        ''' <summary>The key of the record being edited; 0 for a new one.</summary>
        Public Property Code_Data As Double

        ''' <summary>Save pressed: True closes after a good save.</summary>
        Public Event Z_Save(ByVal IS_Close As Boolean)
        ''' <summary>Write the record; ID_IDENTITY gives back the new key, Result whether it was saved.</summary>
        Public Event Z_S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean)
        ''' <summary>(Re)load the record of Code_Data.</summary>
        Public Event Z_L_Data()

        Public Sub New()
            GroupBox1.Controls.Add(Lbl_Result)
            GroupBox1.Controls.Add(CmdExit)
            GroupBox1.Controls.Add(CmdSave2)
            GroupBox1.Controls.Add(CmdSave)
            Controls.Add(GroupBox1)
            StartPosition = FormStartPosition.CenterParent
            CancelButton = CmdExit
        End Sub

        Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
            RaiseEvent Z_Save(True)
        End Sub

        Private Sub CmdSave2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave2.Click
            RaiseEvent Z_Save(False)
        End Sub

        Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExit.Click
            Close()
        End Sub

        ''' <summary>
        ''' Raises Z_S_Data. On success: IS_Close closes the form with DialogResult.Yes; otherwise a
        ''' new record becomes the edited one (its key from ID_IDENTITY) and Z_L_Data reloads it.
        ''' </summary>
        Public Sub S_Data_Public(ByVal IS_Close As Boolean)
            Dim ID_IDENTITY As Double = 0
            Dim Result As Boolean = False
            Lbl_Result.Visible = False
            RaiseEvent Z_S_Data(ID_IDENTITY, Result)
            Lbl_Result.Visible = Not (Result And IS_Close)
            Lbl_Result.BringToFront()
            If Not Result Then
                Lbl_Result.ForeColor = Color.Red
                Lbl_Result.Text = "ذخیره اطلاعات انجام نشد"
                Exit Sub
            End If
            If IS_Close Then
                DialogResult = DialogResult.Yes
                If Not Modal Then Close()
                Exit Sub
            End If
            If Code_Data = 0 AndAlso ID_IDENTITY > 0 Then Code_Data = ID_IDENTITY
            Lbl_Result.ForeColor = Color.Green
            Lbl_Result.Text = "ذخیره شد"
            RaiseEvent Z_L_Data()
        End Sub

        ''' <summary>The bottom group keeps to the bottom once the designer has placed it.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            GroupBox1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            CmdSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            CmdSave2.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            MyBase.OnLoad(e)
        End Sub
    End Class

End Namespace
