Imports Clinic
Imports Clinic.Z_Models

' The program's start: sign-in, access rights and the list behind every menu and lookup.
Public Class StartTests
    <Fact>
    Public Sub Sign_In_Accepts_The_Seed_User_And_Refuses_A_Wrong_Password()
        Using f As New Form_Login
            ' Shown without a modal loop, so each PerformClick runs the handler at once and
            ' DialogResult can be read right after.
            f.Show()
            f.txt_User.Text = "admin" : f.txt_Pass.Text = "wrong"
            f.Cmd_OK.PerformClick()
            ' A wrong password must leave the form unaccepted and put text in the error label; the
            ' same form then accepts the right password.
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
            Assert.NotEqual("", f.lbl_Error.Text)
            f.txt_Pass.Text = "admin"
            f.Cmd_OK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' After sign-in the seed user's code is 1, and its loaded rights include list and edit on
        ' the customer form.
        Assert.Equal(1L, E_Users.Code_User)
        Assert.Contains(E_Users.Z_Form_Access, Function(a) a.Name = "Form_C_Customer" AndAlso a.IS_List AndAlso a.IS_Edit)
    End Sub

    <Fact>
    Public Sub Load_Form_Class_Grants_Exactly_The_Rights_Of_The_Access_List()
        Dim U As New Public_Users
        ' Load_ENC receives the access list encrypted with the same key it is given; for ACC_Bank
        ' the entries must give list, edit and print and nothing else.
        U.Load_ENC(ERP.Public.Public_Main.PM_EncryptStr("1202,3202,5202,42020,4202 ,2203", "K1"), "K1")
        U.Load_Form_Class()
        Dim A = U.Check_User_Access(New ACC_Bank)
        Assert.Equal({True, False, True, False, True}, {A.IS_List, A.IS_New, A.IS_Edit, A.IS_Delete, A.IS_Print})
    End Sub

    <Fact>
    Public Sub SMA_Classes_With_A_Like_Filter_Lists_Only_Matching_Rows()
        Dim G As New ERP.Tools.UC_Grid
        G.txt_Find.Text = "1"
        ' With find text "1" and the extra filter Noe_SC = 103, the grid must hold codes 11 then
        ' 10 in that order, read from the column named in CMB_Find.
        SMA_Classes(G, New Sub_Child, " AND Noe_SC = 103")
        Dim Codes = CType(G.Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(G.CMB_Find.Text)))
        Assert.Equal({11, 10}, Codes)
    End Sub

    <Fact>
    Public Sub SMA_Show_Returns_The_Code_Of_The_Row_Chosen()
        Dim Expected As Double = -1
        ' SMA_Show blocks in a modal list form, so a timer ticking inside that modal loop drives
        ' it: it waits for at least two rows, picks the second, records its first cell and presses
        ' Select.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of Form_List).FirstOrDefault()
                               If f Is Nothing OrElse f.MSH.Grid.Rows.Count < 2 Then Exit Sub
                               ' Stopped before acting, so the selection happens only once.
                               T.Stop()
                               f.MSH.Grid.CurrentCell = f.MSH.Grid.Rows(1).Cells(0)
                               Expected = CDbl(f.MSH.Current_Row(0))
                               f.Cmd_Select_Click(Nothing, Nothing)
                           End Sub
        T.Start()
        Dim Code = SMA_Show(MVC_Classes.Table_Type.Sub_Child, " AND Noe_SC = 102")
        Assert.Equal(Expected, Code)
        ' Guards against both sides keeping -1 if the timer never acted.
        Assert.True(Code > 0)
    End Sub
End Class
