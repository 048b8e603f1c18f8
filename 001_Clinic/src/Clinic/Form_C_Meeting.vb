' Edits a single meeting record: the form loads it into its controls and writes it back. The
' constructor stores the record key and seeds the defaults and both date controls. On load, a
' nonzero key fills the controls from a C_Meeting read by Data_Get. Form_Z_Save validates the
' inputs and then calls S_Data_Public. S_Data handles Z_S_Data by building a new C_Meeting from
' the controls and passing it to Data_Set. xCls_Object keeps the loaded record so that an update
' can reuse its key and creation time.
Imports Clinic.Z_Models
Namespace Clinic
Public Class Form_C_Meeting
    Dim xCls_Object As New C_Meeting
    Private Code_Data_Result As Double
    Public Sub New(Optional ByVal Code_Data As Long = 0, _
                                Optional ByVal Code_User As Long = 0, _
                                Optional ByVal Date_Start As Date = Nothing)
        ' Code_Data is set before the controls exist because Form_Load and L_Data test it later,
        ' and zero means a new meeting.
        Me.Code_Data = Code_Data

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
        Urgency.SelectedIndex = 0
        Code_User_Notes.Value = Code_User

        ' A Date cannot be null, so Nothing here is the default Date value: an omitted start date
        ' resets both controls, and a given one starts the end equal to the start.
        If Date_Start = Nothing Then
            Me.Date_Start.Reset_Date(0, 0)
            Date_End.Reset_Date(0, 0)
        Else
            Me.Date_Start.Miladi_Value = Date_Start
            Date_End.Miladi_Value = Date_Start
        End If
    End Sub
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A zero key skips loading, so a new meeting keeps the constructor's defaults.
        If Me.Code_Data = 0 Then Exit Sub
        L_Data()
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        If Me.Code_Data = 0 Then
        Else
            ' If the read fails, the controls keep the values the constructor set.
            If Data_Get(xCls_Object, Me.Code_Data, Nothing, Nothing) = False Then Exit Sub
            Date_Start.Miladi_Value = xCls_Object.Start_Time.Value_NotNull
            Date_End.Miladi_Value = xCls_Object.End_Time.Value_NotNull
            ShortDescription.Value = xCls_Object.Description.Value_NotNull
            Location_ADD.Value = xCls_Object.Location_ADD.Value_NotNull
            Code_Consultant.Value = xCls_Object.Code_Consultant.Value_NotNull
            Code_User_Notes.Value = xCls_Object.Code_User_Meeting.Value_NotNull
            Urgency.SelectedIndex = xCls_Object.Urgency.Value_NotNull
            Code_SL_Meeting.Value = xCls_Object.Code_SL_Meeting.Value_NotNull
            Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
            Status.Value = xCls_Object.Status.Value_NotNull
            ' The branch cannot be changed once a meeting is loaded.
            Code_Branch.Enabled = False
        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xSave_Object As New C_Meeting
        With xSave_Object
            .Date_Meeting.Value = Date_Start.Date_Value
            .Start_Time.Value = Date_Start.Miladi_Value
            .End_Time.Value = Date_End.Miladi_Value
            .Description.Value = ShortDescription.Value
            .Location_ADD.Value = Location_ADD.Value
            .Code_Consultant.Value = Code_Consultant.Value
            .Code_User_Meeting.Value = Code_User_Notes.Value
            .Urgency.Value = Urgency.SelectedIndex
            .Code_SL_Meeting.Value = Code_SL_Meeting.Value
            ' Every save writes Result as 0, whatever it held before.
            .Result.Value = 0
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value
            .Code_User.Value = E_Users.Code_User
            ' An update reuses the loaded key and creation time, while a new meeting takes the
            ' value from Data_Max and the current time.
            If Me.Code_Data > 0 Then
                .Code_Meeting.Value = xCls_Object.Code_Meeting.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                .Code_Meeting.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If

            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)


        End With
        ' Result and ID_IDENTITY are ByRef, so the outcome and identity go back to the caller; the
        ' identity is also kept in Code_Data_Result.
        Result = Data_Set(xSave_Object, Me.Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save

        If ShortDescription.Check_Validate(Nothing) = False Then
            Exit Sub
        End If
        If Code_SL_Meeting.Check_Validate(Nothing) = False Then
            Exit Sub
        End If
        ' With both values zero, both controls are validated, consultant first. With exactly one
        ' set, only that one is checked, and with both set neither is.
        If Code_User_Notes.Value = 0 Then
            If Code_Consultant.Check_Validate(Nothing) = False Then
                Exit Sub
            End If
        End If
        If Code_Consultant.Value = 0 Then
            If Code_User_Notes.Check_Validate(Nothing) = False Then
                Exit Sub
            End If
        End If

        S_Data_Public(IS_Close)
    End Sub


End Class
End Namespace
