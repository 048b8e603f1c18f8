' Stand-in for the maker's framework (ERP.Tools.UC_Grid): a list with its search bar, on a
' DataGridView. The bar holds two conditions (field, operator, text) joined by and/or, the order
' (ascending/descending) and how many rows to fetch; the program's SMA_Classes reads them, fills the
' field lists (EMVC.Fill_Find), fetches the rows and hands them to Z_L_Data. Columns(i) are
' Janus-style columns: a CheckBox column shows a check box per row, and one that acts as selector
' chooses the rows that Selected_Rows gives.

Imports Janus.Windows.GridEX

Namespace ERP.Tools

    Public Class UC_Grid
        Inherits UserControl

        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False}
        Public ReadOnly CMB_Find As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 140}
        Public ReadOnly CMB_Type1 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 70}
        Public ReadOnly txt_Find As New TextBox With {.Width = 150}
        Public ReadOnly CMB_And As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 70}
        Public ReadOnly CMB_Find2 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 140}
        Public ReadOnly CMB_Type2 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 70}
        Public ReadOnly txt_Find2 As New TextBox With {.Width = 150}
        ''' <summary>Ascending (0) or descending (1).</summary>
        Public ReadOnly CMB_ASC As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 90}
        ''' <summary>How many rows: a number, or all.</summary>
        Public ReadOnly CMB_Top As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 80}
        Private ReadOnly Btn_Find As New System.Windows.Forms.Button With {.Text = "جستجو", .AutoSize = True}
        Private ReadOnly Bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly _Columns As New List(Of GridEXColumn)
        Private ReadOnly _Checks As New Dictionary(Of Integer, DataGridViewCheckBoxColumn)

        ''' <summary>The user asks for the list again (search button, Enter, order or count changed).</summary>
        Public Event Z_Find(ByVal Sender As UC_Grid)
        ''' <summary>A row was double-clicked or Enter was pressed on it.</summary>
        Public Event Z_Row_DoubleClick(ByVal Sender As UC_Grid, ByVal Row As DataRow)

        Public Sub New()
            Dim Ops As Object() = {"LIKE", "=", "<>", ">", ">=", "<", "<="}
            CMB_Type1.Items.AddRange(Ops)
            CMB_Type2.Items.AddRange(Ops)
            CMB_Type1.SelectedIndex = 0
            CMB_Type2.SelectedIndex = 0
            CMB_And.Items.AddRange(New Object() {" AND ", " OR "})
            CMB_And.SelectedIndex = 0
            CMB_ASC.Items.AddRange(New Object() {"صعودی", "نزولی"})
            CMB_ASC.SelectedIndex = 1
            CMB_Top.Items.AddRange(New Object() {"100", "500", "1000", "همه"})
            CMB_Top.SelectedIndex = 0
            Bar.Controls.AddRange(New Control() {CMB_Find, CMB_Type1, txt_Find, CMB_And, CMB_Find2, CMB_Type2, txt_Find2, CMB_ASC, CMB_Top, Btn_Find})
            Controls.Add(Grid)
            Controls.Add(Bar)
            Size = New Size(600, 400)
            AddHandler Btn_Find.Click, Sub() RaiseEvent Z_Find(Me)
            AddHandler CMB_ASC.SelectionChangeCommitted, Sub() RaiseEvent Z_Find(Me)
            AddHandler CMB_Top.SelectionChangeCommitted, Sub() RaiseEvent Z_Find(Me)
            AddHandler txt_Find.KeyDown, AddressOf Find_KeyDown
            AddHandler txt_Find2.KeyDown, AddressOf Find_KeyDown
            AddHandler Grid.CellDoubleClick, AddressOf Grid_CellDoubleClick
            AddHandler Grid.KeyDown, AddressOf Grid_KeyDown
            AddHandler Grid.CurrentCellDirtyStateChanged, Sub() If Grid.IsCurrentCellDirty Then Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Public ReadOnly Property Z_Find_Text As String
            Get
                Return txt_Find.Text.Trim
            End Get
        End Property

        Public ReadOnly Property Z_Find_Text2 As String
            Get
                Return txt_Find2.Text.Trim
            End Get
        End Property

        ''' <summary>" ASC" or " DESC", to follow an ORDER BY column.</summary>
        Public ReadOnly Property Z_ASC_String As String
            Get
                Return If(CMB_ASC.SelectedIndex = 0, " ASC", " DESC")
            End Get
        End Property

        ''' <summary>The number of rows to fetch as text, "" for all.</summary>
        Public ReadOnly Property Top_Count_String As String
            Get
                Return If(CMB_Top.SelectedIndex = CMB_Top.Items.Count - 1, "", CMB_Top.Text)
            End Get
        End Property

        ''' <summary>Shows the rows of Dt; every column is read-only until ReadOnly(i) says otherwise. The other arguments are not used.</summary>
        Public Sub Z_L_Data(ByVal Dt As DataTable, Optional ByVal p2 As Boolean = False, Optional ByVal p3 As String = "", Optional ByVal p4 As String = "", Optional ByVal p5 As String = "")
            For Each k As DataGridViewCheckBoxColumn In _Checks.Values
                Grid.Columns.Remove(k)
            Next
            _Checks.Clear()
            _Columns.Clear()
            Grid.DataSource = Dt
            For i = 0 To Dt.Columns.Count - 1
                Grid.Columns(i).ReadOnly = True
                Grid.Columns(i).Width = 130
                Dim c As New GridEXColumn(Dt.Columns(i).ColumnName)
                AddHandler c.Changed, AddressOf Column_Changed
                _Columns.Add(c)
            Next
        End Sub

        ''' <summary>The column of the i-th field of the rows.</summary>
        Public ReadOnly Property Columns(ByVal i As Integer) As GridEXColumn
            Get
                Return _Columns(i)
            End Get
        End Property

        ''' <summary>Whether column i (its check boxes, for a CheckBox column) can be edited.</summary>
        Public Property [ReadOnly](ByVal i As Integer) As Boolean
            Get
                If _Checks.ContainsKey(i) Then Return _Checks(i).ReadOnly
                Return Grid.Columns(i).ReadOnly
            End Get
            Set(ByVal value As Boolean)
                If _Checks.ContainsKey(i) Then
                    _Checks(i).ReadOnly = value
                Else
                    Grid.Columns(i).ReadOnly = value
                End If
            End Set
        End Property

        ''' <summary>A CheckBox column gets a check box per row, shown just before the field.</summary>
        Private Sub Column_Changed(ByVal sender As Object, ByVal e As EventArgs)
            Dim i As Integer = _Columns.IndexOf(CType(sender, GridEXColumn))
            Dim IS_Check As Boolean = _Columns(i).ColumnType = ColumnType.CheckBox
            If IS_Check AndAlso Not _Checks.ContainsKey(i) Then
                Dim k As New DataGridViewCheckBoxColumn With {.Name = "Z_Check_" & i, .HeaderText = "", .ReadOnly = True, .Width = 32}
                Grid.Columns.Add(k)
                k.DisplayIndex = Grid.Columns(i).DisplayIndex
                _Checks(i) = k
            ElseIf Not IS_Check AndAlso _Checks.ContainsKey(i) Then
                Grid.Columns.Remove(_Checks(i))
                _Checks.Remove(i)
            End If
        End Sub

        ''' <summary>The row under the cursor, Nothing when there is none.</summary>
        Public ReadOnly Property Current_Row As DataRow
            Get
                If Grid.CurrentRow Is Nothing Then Return Nothing
                Dim v As DataRowView = TryCast(Grid.CurrentRow.DataBoundItem, DataRowView)
                Return If(v Is Nothing, Nothing, v.Row)
            End Get
        End Property

        ''' <summary>The rows ticked in the selector column; without one, the selected rows.</summary>
        Public Function Selected_Rows() As List(Of DataRow)
            Dim Rows As New List(Of DataRow)
            Dim Sel As Integer = _Columns.FindIndex(Function(c) c.ActAsSelector AndAlso c.ColumnType = ColumnType.CheckBox)
            For Each r As DataGridViewRow In Grid.Rows
                Dim Take As Boolean = If(Sel >= 0, CBool(If(r.Cells(_Checks(Sel).Index).Value, False)), r.Selected)
                If Take AndAlso TypeOf r.DataBoundItem Is DataRowView Then Rows.Add(CType(r.DataBoundItem, DataRowView).Row)
            Next
            Return Rows
        End Function

        Private Sub Find_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Exit Sub
            e.SuppressKeyPress = True
            RaiseEvent Z_Find(Me)
        End Sub

        Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse Current_Row Is Nothing Then Exit Sub
            RaiseEvent Z_Row_DoubleClick(Me, Current_Row)
        End Sub

        Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter OrElse Current_Row Is Nothing Then Exit Sub
            e.SuppressKeyPress = True
            RaiseEvent Z_Row_DoubleClick(Me, Current_Row)
        End Sub
    End Class

End Namespace
