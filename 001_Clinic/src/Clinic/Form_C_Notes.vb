' Edits one clinic note. The constructors prepare the controls, and Form_Load calls L_Data to fill
' them when a nonzero code is given. S_Data builds a new C_Notes from the controls for saving.
' L_Data fills the shared xCls_Object, and S_Data reuses its creation date and note code, so an
' existing record must be loaded before it is saved.
Imports Clinic.Z_Models
Imports ERP.Public
Imports ERP.Tools

Namespace Clinic
Public Class Form_C_Notes
    ''' <summary>
    ''' Holds the record read by L_Data, and S_Data reads its Date_Create and Code_Notes when
    ''' editing.
    ''' </summary>
    Dim xCls_Object As New C_Notes
    Dim Code_Data_Result As Double
    Public Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Text = xCls_Object.Z_Caption
        Date_C_Notes.Reset_Date(0, 0)
        Urgency.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' When isSave is False, both save buttons are hidden. A Date_Start of Nothing resets the date
    ''' control instead of assigning it.
    ''' </summary>
    Public Sub New(Optional Description As String = Nothing, Optional Code_Data As Long = Nothing, Optional isSave As Boolean = True, Optional Code_User As Long = Nothing, Optional Date_Start As Date = Nothing)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        Urgency.SelectedIndex = 0
        CmdSave.Visible = isSave
        CmdSave2.Visible = isSave
        Me.Description.Value = Description
        Code_User_Notes.Value = Code_User
        If Date_Start = Nothing Then
            Date_C_Notes.Reset_Date(0, 0)
        Else
            Date_C_Notes.Miladi_Value = Date_Start
        End If


    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero code means a new note, so there is nothing to load.
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data

        If Code_Data = Nothing Then Exit Sub


        ' If retrieval fails, the controls keep their constructor values.
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub

        Date_C_Notes.Miladi_Value = xCls_Object.Start_Time.Value_NotNull
        Description.Value = xCls_Object.Description.Value_NotNull
        Code_Consultant.Value = xCls_Object.Code_Consultant.Value_NotNull
        Code_User_Notes.Value = xCls_Object.Code_User_Notes.Value_NotNull
        ' The stored urgency is used as the combo index, matching S_Data, which saves
        ' SelectedIndex.
        Urgency.SelectedIndex = xCls_Object.Urgency.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
        ' The branch cannot be changed once an existing record is shown.
        Code_Branch.Enabled = False

    End Sub
    ''' <summary>
    ''' IS_Read and Result are written as 0 on every save, including edits.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls = New C_Notes
        With xCls
            .Date_Notes.Value = Date_C_Notes.Date_Value
            .Start_Time.Value = Date_C_Notes.Miladi_Value
            .Description.Value = Description.Value
            .Code_Consultant.Value = Code_Consultant.Value
            .Code_User_Notes.Value = Code_User_Notes.Value
            .Urgency.Value = Urgency.SelectedIndex
            .IS_Read.Value = 0
            .Result.Value = 0
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value

            .Code_User.Value = E_Users.Code_User
            ' An edit keeps the original creation date and note code. A new note takes its code
            ' from Data_Max and the current time as its creation date.
            If Me.Code_Data > 0 Then
                .Date_Create.Value = xCls_Object.Date_Create.Value
                .Code_Notes.Value = xCls_Object.Code_Notes.Value
            Else

                .Code_Notes.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If

            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)

        End With

        ' The identity returned by Data_Set is kept in Code_Data_Result.
        Result = Data_Set(xCls, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save

        If Not Description.Check_Validate(Nothing) Then Exit Sub
        ' Each of consultant and user is checked only when the other is 0. If both are 0, both
        ' checks run, consultant first.
        If Code_User_Notes.Value = 0 Then
            If Not Code_Consultant.Check_Validate(Nothing) Then Exit Sub
        End If

        If Code_Consultant.Value = 0 Then
            If Not Code_User_Notes.Check_Validate(Nothing) Then Exit Sub
        End If

        S_Data_Public(IS_Close)
    End Sub

End Class
End Namespace
