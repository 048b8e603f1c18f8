' Builds resource and appointment lists for the shared scheduler form from the database, and
' either shows that form or returns the lists to a caller that is refreshing it. One loader maps
' consultants to their reservations from MeDate onward. The other maps users to their meetings and
' notes, and tags each appointment ID with a one-digit source prefix. Each edit handler opens the
' matching edit form; when that form returns Yes, it reruns a loader in refresh mode and assigns
' the new lists to the sender's _Resources and _Appointments. Check_Reserve_Time asks the database
' whether a reservation clashes with a consultant's start time.
Imports System.Globalization
Imports Clinic.Z_Models
Imports ERP.Data
Imports ERP.Public
Imports ERP.Tools
Namespace Clinic
Module Public_Reservation
    ''' <summary>
    ''' With IS_Refresh False this opens the scheduler. With True it only fills the ByRef arguments,
    ''' which is how Scheduler_Nobat_Edit reloads a form that is already open.
    ''' </summary>
    Public Sub Load_Scheduler_Nobat(ByVal IS_Refresh As Boolean, Optional ByRef x_Resources As Object = Nothing, Optional ByRef x_Appointments As Object = Nothing)
        ' Sets the Persian culture on the thread and on the resources before any data is read, so
        ' date handling and resource strings on this thread follow that culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("fa")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("fa")

        My.Resources.Culture = System.Threading.Thread.CurrentThread.CurrentCulture



        Dim xTT_Resources As New List(Of frm_Scheduler.Z_Resource)
        Dim xTT_Appointments As New List(Of frm_Scheduler.Z_Appointment)
        Dim _Reservation As New C_Reservation
        Dim Dt As New DataTable
        ' An extra SQL condition limits the consultant list to consultants with a reservation
        ' dated on or after MeDate. Column 0 becomes the resource ID and column 1 its caption. A
        ' false return ends the method with no form shown and no ByRef output.
        If Data_Fill_Combo(MVC_Classes.Table_Type.C_Consultant, Dt, String.Format(" AND {0} IN (SELECT {1} FROM {2} WHERE {3}>= '{4}')", _Reservation.Code_Consultant.DB_Name, _Reservation.Code_Consultant.DB_Name, _Reservation.Z_Name_Table, _Reservation.Date_Reservation.DB_Name, MeDate), Nothing) = False Then Exit Sub
        If Dt IsNot Nothing Then
            For j As Integer = 0 To Dt.Rows.Count - 1
                xTT_Resources.Add(New frm_Scheduler.Z_Resource(Dt.Rows(j).Item(0), Dt.Rows(j).Item(1)))
            Next
        End If

        ' Reuses Dt for reservations from MeDate onward, read with caption-named columns, so the
        ' items below are looked up by each field's Caption.
        If Data_Get_DBL_Caption(_Reservation, Dt, Nothing, String.Format(" WHERE {0}>= '{1}'", _Reservation.Date_Reservation.DB_Name, MeDate)) = False Then Exit Sub

        If _Reservation IsNot Nothing Then
            For j As Integer = 0 To Dt.Rows.Count - 1
                Dim _Appointment As New frm_Scheduler.Z_Appointment
                _Appointment.ID = Dt.Rows(j).Item(_Reservation.Code_Reservation.Caption)
                _Appointment.Start = Dt.Rows(j).Item(_Reservation.Start_Time.Caption)
                ' No end column is read here, so every reservation is shown as lasting 45 minutes;
                ' a 10:00 start ends at 10:45.
                _Appointment.End = DateAdd(DateInterval.Minute, 45, _Appointment.Start)
                ' Appending "" turns a DBNull value into text.
                _Appointment.Subject = Dt.Rows(j).Item(_Reservation.Name_Customer.Caption) & ""
                _Appointment.Description = Dt.Rows(j).Item(_Reservation.Description.Caption) & ""
                _Appointment.Location = ""
                ' The consultant code matches the resource IDs built above, so each reservation
                ' lands in its consultant's row.
                _Appointment.ResourceId = Dt.Rows(j).Item(_Reservation.Code_Consultant.Caption)
                ' Label and status 2 mark reservations; meetings use 3 and notes use 4.
                _Appointment.LabelKey = 2
                _Appointment.StatusKey = 2
                xTT_Appointments.Add(_Appointment)
            Next
        End If
        Dt = Nothing
        If IS_Refresh = False Then
            ' The handlers are attached before ShowDialog, so clicks inside the modal form are
            ' routed back to this module.
            Dim _Form As New frm_Scheduler(xTT_Resources, xTT_Appointments, Nothing)
            AddHandler _Form.Z_Jop_Click, AddressOf Scheduler_Nobat_Edit
            AddHandler _Form.Z_Notes_Click, AddressOf Scheduler_Notes_Edit
            _Form.ShowDialog()
            _Form = Nothing
        Else
            ' Refresh mode returns the lists through the ByRef Object parameters instead of
            ' opening a form.
            x_Resources = xTT_Resources
            x_Appointments = xTT_Appointments
        End If
    End Sub

    Public Sub Load_Scheduler_User(ByVal IS_Refresh As Boolean, Optional ByRef x_Resources As Object = Nothing, Optional ByRef x_Appointments As Object = Nothing)
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("fa")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("fa")
        My.Resources.Culture = System.Threading.Thread.CurrentThread.CurrentCulture
        Dim Dt As New DataTable
        Dim xTT_Resources As New List(Of frm_Scheduler.Z_Resource)
        Dim xTT_Appointments As New List(Of frm_Scheduler.Z_Appointment)
        Dim _User_Setting As New S_User_Setting
        If Data_List(_User_Setting, Dt, Nothing, Nothing, Nothing, Nothing, Nothing, False) = False Then Exit Sub
        If Dt IsNot Nothing Then
            For j As Integer = 0 To Dt.Rows.Count - 1
                ' Each user setting row becomes a resource, keyed by user code and captioned with
                ' the user name.
                xTT_Resources.Add(New frm_Scheduler.Z_Resource(Dt.Rows(j).Item(_User_Setting.Code_User.Caption), Dt.Rows(j).Item(_User_Setting.Name_User.Caption)))
            Next
        End If

        Dim _Meeting As New C_Meeting
        ' No condition is passed, so meetings of every date are loaded.
        If Data_Get_DBL_Caption(_Meeting, Dt, Nothing, Nothing) = False Then Exit Sub
        If Dt IsNot Nothing Then
            For j As Integer = 0 To Dt.Rows.Count - 1
                Dim _Appointment As New frm_Scheduler.Z_Appointment
                ' Meeting IDs get the prefix "1" and note IDs "2", so the edit handlers can tell
                ' the source table apart; meeting 57 becomes "157".
                _Appointment.ID = "1" & Dt.Rows(j).Item(_Meeting.Code_Meeting.Caption)
                _Appointment.Start = Dt.Rows(j).Item(_Meeting.Start_Time.Caption)
                _Appointment.End = Dt.Rows(j).Item(_Meeting.End_Time.Caption)
                _Appointment.Subject = Dt.Rows(j).Item(_Meeting.Name_Consultant.Caption) & ""
                _Appointment.Description = Dt.Rows(j).Item(_Meeting.Description.Caption)
                _Appointment.Location = Dt.Rows(j).Item(_Meeting.Location_ADD.Caption) & ""
                _Appointment.ResourceId = Dt.Rows(j).Item(_Meeting.Code_User_Meeting.Caption)
                _Appointment.LabelKey = 3
                _Appointment.StatusKey = 3
                xTT_Appointments.Add(_Appointment)
            Next
        End If

        Dim _Notes As New C_Notes
        If Data_Get_DBL_Caption(_Notes, Dt, Nothing, Nothing) = False Then Exit Sub
        If Dt IsNot Nothing Then
            For j As Integer = 0 To Dt.Rows.Count - 1
                Dim _Appointment As New frm_Scheduler.Z_Appointment
                _Appointment.ID = "2" & Dt.Rows(j).Item(_Notes.Code_Notes.Caption)
                _Appointment.Start = Dt.Rows(j).Item(_Notes.Start_Time.Caption)
                _Appointment.End = Nothing
                _Appointment.Subject = "یادداشت"
                _Appointment.Description = Dt.Rows(j).Item(_Notes.Description.Caption)
                _Appointment.Location = ""
                _Appointment.ResourceId = Dt.Rows(j).Item(_Notes.Code_User_Notes.Caption)
                _Appointment.LabelKey = 4
                _Appointment.StatusKey = 4
                xTT_Appointments.Add(_Appointment)
            Next
        End If
        If IS_Refresh = False Then
            Dim _Form As New frm_Scheduler(xTT_Resources, xTT_Appointments, Nothing)
            AddHandler _Form.Z_Jop_Click, AddressOf Scheduler_User_Edit
            AddHandler _Form.Z_Notes_Click, AddressOf Scheduler_Notes_Edit
            _Form.ShowDialog()
            _Form = Nothing
        Else
            x_Resources = xTT_Resources
            x_Appointments = xTT_Appointments
        End If
    End Sub

    ''' <summary>
    ''' Decodes the prefixed ID and opens the meeting form for prefix 1, or the notes form for
    ''' prefix 0 or 2. IS_Save is ByRef, so the scheduler learns whether anything was saved.
    ''' </summary>
    Private Sub Scheduler_User_Edit(ByVal Sender As Object, ByVal _Appointment As frm_Scheduler.Z_Appointment, ByRef IS_Save As Boolean)
        Dim xTT_Resources As Object = Nothing, xTT_Appointments As Object = Nothing


        ' Flag is the first character converted to Integer. When it is positive, the rest of the
        ' string is the record code, so "157" gives ID 57; a leading "0" leaves ID at 0.
        Dim Flag As Integer = Left(LTrim(_Appointment.ID), 1)
        Dim ID As Integer
        If Flag > 0 Then ID = Mid(LTrim(_Appointment.ID), 2, 999)
        Dim _Check As String = Left(LTrim(_Appointment.ID), 1)
        If _Check = "1" Then
            Dim _Form As New Form_C_Meeting(ID, _Appointment.ResourceId, _Appointment.Start)
            If _Form.ShowDialog = DialogResult.Yes Then
                IS_Save = True
            End If
        ElseIf _Check = "0" OrElse _Check = "2" Then
            Dim _Form = New Form_C_Notes(Nothing, ID, True, _Appointment.ResourceId, _Appointment.Start)
            If _Form.ShowDialog() = DialogResult.Yes Then
                IS_Save = True
            End If
        End If
        ' After a save, the user scheduler is reloaded in refresh mode and the new lists are
        ' assigned late-bound on Sender, which therefore must expose _Resources and _Appointments.
        If IS_Save Then
            Load_Scheduler_User(True, xTT_Resources, xTT_Appointments)
            Sender._Resources = xTT_Resources
            Sender._Appointments = xTT_Appointments
        End If
    End Sub
    Private Sub Scheduler_Nobat_Edit(ByVal Sender As Object, ByVal _Appointment As frm_Scheduler.Z_Appointment, ByRef IS_Save As Boolean)
        Dim xTT_Resources As Object = Nothing, xTT_Appointments As Object = Nothing
        ' Reservation IDs carry no prefix, so the raw ID goes straight to the reservation form.
        Dim _Form As New Form_C_Reservation(_Appointment.ID, _Appointment.ResourceId, _Appointment.Start)
        If _Form.ShowDialog = DialogResult.Yes Then
            Load_Scheduler_Nobat(True, xTT_Resources, xTT_Appointments)
            Sender._Resources = xTT_Resources
            Sender._Appointments = xTT_Appointments
            IS_Save = True
        End If
    End Sub
    Private Sub Scheduler_Notes_Edit(ByVal Sender As Object, ByVal _Appointment As frm_Scheduler.Z_Appointment, ByRef IS_Save As Boolean)
        Dim xTT_Resources As Object = Nothing, xTT_Appointments As Object = Nothing
        ' Only an ID that starts with "2" is read as an existing note; "234" passes 34 and any
        ' other prefix passes 0.
        Dim _Form As New Form_C_Notes(Nothing, If(Left(LTrim(_Appointment.ID), 1) = "2", Val(Mid(LTrim(_Appointment.ID), 2, 999)), 0), True, _Appointment.ResourceId, _Appointment.Start)
        If _Form.ShowDialog() = DialogResult.Yes Then
            ' A Yes result reloads the user scheduler lists in refresh mode and replaces the
            ' sender's lists with them.
            Load_Scheduler_User(True, xTT_Resources, xTT_Appointments)
            Sender._Resources = xTT_Resources
            Sender._Appointments = xTT_Appointments
            IS_Save = True
        End If
    End Sub

    ''' <summary>
    ''' Fills parameters for the reservation code, consultant and start time, then runs the
    ''' Check_Reserve_Time query. Returns True when Val of its single result is above zero, so a
    ''' result of 1 gives True and 0 gives False.
    ''' </summary>
    Public Function Check_Reserve_Time(ByVal Code_Reservation As Long, ByVal Code_Consultant As Long, ByVal Start_Time As Date) As Boolean
        Dim _Reservation As New C_Reservation
        Dim _Parametr As New Data_ParametrCollection
        _Reservation.Code_Reservation.Set_Param(_Parametr, Code_Reservation, False)
        _Reservation.Code_Consultant.Set_Param(_Parametr, Code_Consultant, False)
        _Reservation.Start_Time.Set_Param(_Parametr, Start_Time, False)
        If Val(Data_Find_Data_PR(_Reservation.Check_Reserve_Time(), _Parametr, Nothing)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
End Namespace
