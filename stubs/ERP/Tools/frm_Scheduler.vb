' Stand-in for the maker's calendar window (ERP.Tools.frm_Scheduler), a scheduler control that
' can't be had. A plain grid shows one day: a column for each resource (plus one for entries with
' no resource), a row for each hour, and in each cell the appointments that start in that hour.
' Double-clicking an appointment, or an empty cell for a new one (ID "0"), raises Z_Jop_Click;
' the "new note" button raises Z_Notes_Click for the selected cell.

Namespace ERP.Tools

    Public Class frm_Scheduler
        Inherits System.Windows.Forms.Form

        Public Class Z_Resource
            Public Property Id As Object
            Public Property Name As Object
            Public Sub New(ByVal Id As Object, ByVal Name As Object)
                Me.Id = Id
                Me.Name = Name
            End Sub
        End Class

        Public Class Z_Appointment
            ''' <summary>The caller's key; "0" for an appointment not yet saved.</summary>
            Public Property ID As String = "0"
            Public Property Start As Date
            Public Property [End] As Date
            Public Property Subject As String
            Public Property Description As String
            Public Property Location As String
            Public Property ResourceId As Object
            Public Property LabelKey As Integer
            Public Property StatusKey As Integer
        End Class

        Public Event Z_Jop_Click(ByVal Sender As Object, ByVal _Appointment As Z_Appointment, ByRef IS_Save As Boolean)
        Public Event Z_Notes_Click(ByVal Sender As Object, ByVal _Appointment As Z_Appointment, ByRef IS_Save As Boolean)

        Private ReadOnly Grid As New System.Windows.Forms.DataGridView
        Private ReadOnly Day As New System.Windows.Forms.DateTimePicker
        Private ReadOnly Menu_List As New System.Windows.Forms.ContextMenuStrip
        Private xResources As New List(Of Z_Resource)
        Private xAppointments As New List(Of Z_Appointment)

        Public Sub New(ByVal Resources As List(Of Z_Resource), ByVal Appointments As List(Of Z_Appointment), ByVal x_Option As Object)
            Text = "Calendar"
            RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Size = New Size(1000, 700)
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Dim Bar As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 36}
            Dim CmdPrev As New System.Windows.Forms.Button With {.Text = "<", .Width = 40}
            Dim CmdNext As New System.Windows.Forms.Button With {.Text = ">", .Width = 40}
            Dim CmdNote As New System.Windows.Forms.Button With {.Text = "یادداشت جدید", .AutoSize = True}
            Day.Format = System.Windows.Forms.DateTimePickerFormat.Long
            Day.Width = 220
            AddHandler CmdPrev.Click, Sub() Day.Value = Day.Value.AddDays(-1)
            AddHandler CmdNext.Click, Sub() Day.Value = Day.Value.AddDays(1)
            AddHandler Day.ValueChanged, Sub() Redraw()
            AddHandler CmdNote.Click, Sub() New_Note()
            Bar.Controls.AddRange(New System.Windows.Forms.Control() {CmdPrev, Day, CmdNext, CmdNote})
            Grid.Dock = System.Windows.Forms.DockStyle.Fill
            Grid.ReadOnly = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
            Grid.MultiSelect = False
            Grid.RowHeadersVisible = False
            AddHandler Grid.CellDoubleClick, AddressOf Grid_CellDoubleClick
            Controls.Add(Grid)
            Controls.Add(Bar)
            If Resources IsNot Nothing Then xResources = Resources
            If Appointments IsNot Nothing Then xAppointments = Appointments
            Redraw()
        End Sub

        Public Property _Resources As List(Of Z_Resource)
            Get
                Return xResources
            End Get
            Set(value As List(Of Z_Resource))
                xResources = If(value, New List(Of Z_Resource))
                Redraw()
            End Set
        End Property

        Public Property _Appointments As List(Of Z_Appointment)
            Get
                Return xAppointments
            End Get
            Set(value As List(Of Z_Appointment))
                xAppointments = If(value, New List(Of Z_Appointment))
                Redraw()
            End Set
        End Property

        ''' <summary>The appointments of one resource (Nothing: those matching no resource) starting in this hour of the shown day.</summary>
        Public Function Cell_Appointments(ByVal ResourceId As Object, ByVal Hour As Integer) As List(Of Z_Appointment)
            Dim From As Date = Day.Value.Date.AddHours(Hour)
            Return xAppointments.Where(Function(a) a.Start >= From AndAlso a.Start < From.AddHours(1) AndAlso
                If(ResourceId Is Nothing, Not xResources.Any(Function(r) Same_Id(r.Id, a.ResourceId)), Same_Id(ResourceId, a.ResourceId))).OrderBy(Function(a) a.Start).ToList()
        End Function

        Private Shared Function Same_Id(ByVal x As Object, ByVal y As Object) As Boolean
            Return String.Equals(Convert.ToString(x), Convert.ToString(y))
        End Function

        Private Sub Redraw()
            Grid.Columns.Clear()
            Grid.Columns.Add("Hour", "")
            Grid.Columns(0).Width = 60
            For Each r In xResources
                Grid.Columns.Add("R" & Grid.Columns.Count, Convert.ToString(r.Name))
            Next
            Grid.Columns.Add("R_None", "-")
            For Each c As System.Windows.Forms.DataGridViewColumn In Grid.Columns
                c.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                If c.Index > 0 Then c.Width = 200
            Next
            For h As Integer = 0 To 23
                Dim i As Integer = Grid.Rows.Add()
                Grid.Rows(i).Cells(0).Value = h.ToString("00") & ":00"
                For c As Integer = 1 To Grid.Columns.Count - 1
                    Dim List = Cell_Appointments(Column_Resource(c), h)
                    Grid.Rows(i).Cells(c).Value = String.Join(" | ", List.Select(Function(a) a.Start.ToString("HH:mm") & " " & If(String.IsNullOrEmpty(a.Subject), a.Description, a.Subject) & If(String.IsNullOrEmpty(a.Location), "", " (" & a.Location & ")")))
                    If List.Count > 0 Then Grid.Rows(i).Cells(c).Style.BackColor = Label_Color(List(0).LabelKey)
                Next
            Next
            If Grid.Rows.Count > 8 Then Grid.FirstDisplayedScrollingRowIndex = 8
        End Sub

        Private Function Column_Resource(ByVal Column As Integer) As Object
            If Column >= 1 AndAlso Column <= xResources.Count Then Return xResources(Column - 1).Id
            Return Nothing
        End Function

        Private Shared Function Label_Color(ByVal LabelKey As Integer) As Color
            Select Case LabelKey
                Case 2 : Return Color.LightSkyBlue
                Case 3 : Return Color.LightGreen
                Case 4 : Return Color.Khaki
                Case Else : Return Color.LightGray
            End Select
        End Function

        Private Function New_Appointment(ByVal Column As Integer, ByVal Hour As Integer) As Z_Appointment
            Return New Z_Appointment With {.Start = Day.Value.Date.AddHours(Hour), .[End] = Day.Value.Date.AddHours(Hour + 1), .ResourceId = If(Column_Resource(Column), 0)}
        End Function

        Private Sub Grid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 1 Then Return
            Dim List = Cell_Appointments(Column_Resource(e.ColumnIndex), e.RowIndex)
            If List.Count = 0 Then
                Open_Appointment(New_Appointment(e.ColumnIndex, e.RowIndex))
            ElseIf List.Count = 1 Then
                Open_Appointment(List(0))
            Else
                ' Several in one hour: pick one from a menu.
                Menu_List.Items.Clear()
                For Each a In List
                    Dim x As Z_Appointment = a
                    Menu_List.Items.Add(a.Start.ToString("HH:mm") & " " & a.Subject, Nothing, Sub() Open_Appointment(x))
                Next
                Menu_List.Items.Add("+", Nothing, Sub() Open_Appointment(New_Appointment(e.ColumnIndex, e.RowIndex)))
                Menu_List.Show(System.Windows.Forms.Cursor.Position)
            End If
        End Sub

        Private Sub Open_Appointment(ByVal a As Z_Appointment)
            Dim IS_Save As Boolean = False
            RaiseEvent Z_Jop_Click(Me, a, IS_Save)
        End Sub

        Private Sub New_Note()
            Dim Column As Integer = If(Grid.CurrentCell Is Nothing, 1, Math.Max(1, Grid.CurrentCell.ColumnIndex))
            Dim Hour As Integer = If(Grid.CurrentCell Is Nothing, Now.Hour, Grid.CurrentCell.RowIndex)
            Dim IS_Save As Boolean = False
            RaiseEvent Z_Notes_Click(Me, New_Appointment(Column, Hour), IS_Save)
        End Sub
    End Class

End Namespace
