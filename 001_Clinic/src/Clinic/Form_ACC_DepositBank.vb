' Edits one bank deposit record: amount, slip number, date, description, bank, branch and status.
' A key of 0 means a new record; Load fills the controls from the stored record only for a nonzero
' key. Saving validates four fields first, then S_Data builds a fresh model from the controls and
' writes it, sending the key on for synchronisation after a successful write.
Namespace Clinic
Public Class Form_ACC_DepositBank

    Dim xCls_Object As New Z_Models.ACC_DepositBank
    Dim Code_Data_Result As Double
    Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()

        Date_DepositBank.Reset_Date(0, 0)
        Me.Text = xCls_Object.Z_Caption

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub

#Region "LOAD ,SAVE,New Connection"

    Private Sub L_Data() Handles Me.Z_L_Data

        ' A Double compared with Nothing is compared with 0, so a new record loads nothing.
        If Code_Data = Nothing Then Exit Sub
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub

        Price_Cash.Value = xCls_Object.Price_Cash.Value_NotNull
        FishNum.Value = xCls_Object.FishNum.Value_NotNull
        Date_DepositBank.Value = xCls_Object.Date_DepositBank.Value_NotNull
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        Code_Bank.Value = xCls_Object.Code_Bank.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull

        ' The branch cannot be changed once an existing deposit is shown.
        Code_Branch.Enabled = False


    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data

        Dim xCls_New As New Z_Models.ACC_DepositBank
        With xCls_New
            .Price_Cash.Value = Price_Cash.Value
            .FishNum.Value = FishNum.Value
            .Date_DepositBank.Value = Date_DepositBank.Value
            .ShortDescription.Value = ShortDescription.Value
            .Code_Bank.Value = Code_Bank.Value
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User

            ' Edits reuse the key and creation date from the object L_Data loaded, so that load
            ' must have run first.
            If Code_Data > 0 Then
                .Code_DepositBank.Value = xCls_Object.Code_DepositBank.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                ' A new record takes its key from Data_Max and its creation time from now.
                .Code_DepositBank.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With

        Result = Data_Set(xCls_New, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = xCls_New.Code_DepositBank.Value
        If Result Then
            ' The sync code is "5" followed by the key as text, so key 12 gives "512".
            Call Sync_Send_Sanad("5" & LTrim(Code_Data_Result))
        End If


    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save

        ' Checking stops at the first failing field, so nothing is saved unless amount, date, slip
        ' number and bank all pass.
        If Price_Cash.Check_Validate(Nothing) = False Then Exit Sub
        If Date_DepositBank.Check_Validate(Nothing) = False Then Exit Sub
        If FishNum.Check_Validate(Nothing) = False Then Exit Sub
        If Code_Bank.Check_Validate(Nothing) = False Then Exit Sub

        S_Data_Public(IS_Close)

    End Sub


#End Region


End Class
End Namespace
