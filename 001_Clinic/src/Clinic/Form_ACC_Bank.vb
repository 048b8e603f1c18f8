' Edits a single bank record. A nonzero code passed to the constructor means an existing record,
' which is loaded into the inputs; zero means a new one. Saving first checks the two required
' fields, then calls S_Data_Public. S_Data builds a fresh model from the inputs and writes it with
' Data_Set.
Namespace Clinic
Public Class Form_ACC_Bank
    Dim xCls_Object As New Clinic.Z_Models.ACC_Bank
    Dim Code_Data_Result As Double
    Public Sub New(Optional ByVal Code_Data As Double = 0)

        ' This call is required by the Windows Form Designer.
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Code_Data <> 0 Then Call L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        ' Repeated here because this handler also runs on the Z_L_Data event, not only from
        ' Form_Load.
        If Code_Data = 0 Then Exit Sub
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub

        SN_Bank.Value = xCls_Object.SN_Bank.Value_NotNull
        Name_Bank.Value = xCls_Object.Name_Bank.Value_NotNull
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
        ' The branch is locked once an existing record is shown, so an edit cannot move it to
        ' another branch.
        Code_Branch.Enabled = False

    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Send As New Clinic.Z_Models.ACC_Bank
        With xCls_Send
            .SN_Bank.Value = SN_Bank.Value
            .Name_Bank.Value = Name_Bank.Value
            .ShortDescription.Value = ShortDescription.Value
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value
            .Code_User.Value = E_Users.Code_User
            ' An edit keeps the loaded key and creation date. A new record takes its key from
            ' Data_Max and is stamped with the current time.
            If Code_Data > 0 Then
                .Code_Bank.Value = xCls_Object.Code_Bank.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                .Code_Bank.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        Result = Data_Set(xCls_Send, Code_Data, Nothing, ID_IDENTITY)
        ' Keeps the identity that Data_Set returned through ByRef.
        Me.Code_Data_Result = ID_IDENTITY
    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        If Not SN_Bank.Check_Validate(Nothing) Then Exit Sub
        If Not Name_Bank.Check_Validate(Nothing) Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub
End Class
End Namespace
