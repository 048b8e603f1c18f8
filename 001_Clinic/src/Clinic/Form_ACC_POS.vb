' Edits one POS terminal record, either a new one or the one whose key is passed to the
' constructor. On load, a nonzero Code_Data makes L_Data read the record into xCls_Object and copy
' its fields into the controls. On Z_Save, the name and bank are validated, then S_Data_Public is
' called. S_Data then builds a fresh model from the controls and writes it with Data_Set.
Imports ERP.Tools
Imports Clinic.Z_Models
Namespace Clinic
Public Class Form_ACC_POS
    Dim xCls_Object As New ACC_POS
    Dim Code_Data_Result As Double
    ''' <summary>
    ''' A Code_Data of 0 (the default) means a new record. The window caption comes from the model.
    ''' </summary>
    Public Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Text = xCls_Object.Z_Caption
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Code_Data <> 0 Then Call L_Data()
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        'تنظیمات نحوه نمایشی داده ها
        If Code_Data <> 0 Then
            ' The controls are filled only when Data_Get returns True, so a failed lookup leaves
            ' them empty.
            If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = True Then
                Me.IP_POS.Value = xCls_Object.IP_POS.Value_NotNull()
                Me.Name_POS.Value = xCls_Object.Name_POS.Value_NotNull()
                Me.ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull()
                Me.Code_Bank.Value = xCls_Object.Code_Bank.Value_NotNull()
                Me.Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull()
                Me.Status.Value = xCls_Object.Status.Value_NotNull()
                ' The branch cannot be changed once a record exists.
                Me.Code_Branch.Enabled = False
            End If
        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data

        Dim xSave_Object As New Z_Models.ACC_POS

        With xSave_Object
            '  :: Extract the WinForm Data
            .IP_POS.Value = Me.IP_POS.Value
            .Name_POS.Value = Me.Name_POS.Value
            .ShortDescription.Value = Me.ShortDescription.Value
            .Code_Bank.Value = Me.Code_Bank.Value
            .Code_Branch.Value = Me.Code_Branch.Value
            .Status.Value = Me.Status.Value

            ' ::  Add User / Time
            .Code_User.Value = Public_CLasse.E_Users.Code_User

            'Call Record
            If Code_Data > 0 Then
                ' An existing record keeps the key and creation date that L_Data loaded into
                ' xCls_Object. A new record takes its key from Data_Max.
                .Code_POS.Value = xCls_Object.Code_POS.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                .Code_POS.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now

            'Create the Save Setting
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        'Call Record
        Result = Data_Set(xSave_Object, Code_Data, Nothing, ID_IDENTITY)
        ' Keeps the identity returned through Data_Set.
        Code_Data_Result = ID_IDENTITY

    End Sub
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' The checks run in order, and the first failure stops the save.
        If Not Me.Name_POS.Check_Validate(Nothing) Then Exit Sub
        If Not Me.Code_Bank.Check_Validate(Nothing) Then Exit Sub
        Call S_Data_Public(IS_Close)
    End Sub

End Class
End Namespace
