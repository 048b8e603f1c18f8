' Edits a single waiting-list entry. Code_Data identifies the entry, and 0 means a new one. When
' editing, Form_Load fills the controls from the stored record. On save, Form_Z_Save checks the
' consultant and branch before calling S_Data_Public. Save_Data, which handles Z_S_Data, builds a
' fresh model from the controls and writes it with Data_Set.
Namespace Clinic
Public Class Form_C_Waiting_List
    ''' <summary>
    ''' Holds the record fetched by Data_Get in Load_Data; when editing, Save_Data copies status and
    ''' dates back from it.
    ''' </summary>
    Private xCls_Object As New Z_Models.C_Waiting_List
    ''' <summary>
    ''' Receives the identity returned by Data_Set after each save.
    ''' </summary>
    Private Code_Data_Result As Double
    Public Sub New(Optional Code_Data As Double = 0)
        ' Stored before the form loads, so Form_Load can tell a new entry (0) from an edit.
        Me.Code_Data = Code_Data
        ' This call is required by the designer.    
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub
#Region "Form_Lode"
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Code_Data <> 0 Then Load_Data()
        Code_Consultant.Focus()
    End Sub
#End Region
#Region "Load_Data"
    Private Sub Load_Data() Handles MyBase.Z_L_Data
        If Code_Data = 0 Then Exit Sub
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub
        Code_Consultant.Value = xCls_Object.Code_Consultant.Value_NotNull
        Code_SL_Type.Value = xCls_Object.Code_SL_Type.Value_NotNull
        FirstName.Value = xCls_Object.FirstName.Value_NotNull
        LastName.Value = xCls_Object.LastName.Value_NotNull
        Gender.Value = xCls_Object.Gender.Value_NotNull
        Mobile.Value = xCls_Object.Mobile.Value_NotNull
        Description.Value = xCls_Object.Description.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
    End Sub
#End Region
#Region "Save_Data_New"
    Private Sub Save_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim xSave_Object As New Z_Models.C_Waiting_List
        With xSave_Object
            .Code_Consultant.Value = Code_Consultant.Value
            .Code_SL_Type.Value = Code_SL_Type.Value
            .FirstName.Value = FirstName.Value
            .LastName.Value = LastName.Value
            .Gender.Value = Gender.Value
            .Mobile.Value = Mobile.Value
            .Description.Value = Description.Value
            .Code_Branch.Value = Code_Branch.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            ' A positive code keeps the stored status, creation date, online code and waiting-list
            ' date from the loaded record; otherwise new defaults apply.
            If Code_Data > 0 Then
                .Status.Value = xCls_Object.Status.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
                .Code_Online.Value = xCls_Object.Code_Online.Value
                .Date_Waiting_List.Value = xCls_Object.Date_Waiting_List.Value
            Else
                .Status.Value = 1
                .Date_Create.Value = Now
                .Code_Online.Value = Nothing
                .Date_Waiting_List.Value = MeDate
            End If
            .Date_Update.Value = Now()
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        ' Data_Set gets Code_Data (0 for new) and returns the identity through ID_IDENTITY.
        Result = Data_Set(xSave_Object, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub
#End Region
#Region "Save Data"
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles MyBase.Z_Save
        ' If either check fails, the save stops and nothing is written.
        If Not Code_Consultant.Check_Validate(Nothing) Then Exit Sub
        If Not Code_Branch.Check_Validate(Nothing) Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub
#End Region
End Class
End Namespace
