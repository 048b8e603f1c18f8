' Edits a single customer record in a form. The constructor takes the record code, where zero
' means a new record. Form_Load fills the controls through Load_Data, which also handles the
' Z_L_Data event. Form_Z_Save handles Z_Save: it checks the required fields and warns about mobile
' numbers already on file, then passes the close flag to S_Data_Public. Save_Data handles Z_S_Data
' and copies the controls into a fresh C_Customer before writing it with Data_Set.
Imports ERP.Tools
Imports Clinic.Z_Models

Namespace Clinic
Public Class Form_C_Customer
    ''' <summary>
    ''' Holds the record fetched by Load_Data; Save_Data reuses its Code_Customer and Date_Create
    ''' when editing an existing record.
    ''' </summary>
    Dim xCls_Object As New Z_Models.C_Customer
    Public Sub New(Optional Code_Data As Double = 0)
        ' Stored before InitializeComponent so the code is already set when the form loads.
        Me.Code_Data = Code_Data
        ' This call is required by the designer.
        InitializeComponent()
        ' Validation indicators are hidden for these three lookups, and Form_Z_Save does not check
        ' them.
        Code_SL_Marital.Validate_Visible = False
        Code_SL_Degree.Validate_Visible = False
        Code_SL_Jop.Validate_Visible = False
        Me.Text = xCls_Object.Z_Caption
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ' Code_Data: کد مربوطه رکورد
    Dim Code_Data_Result As Double
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Defaults for a new record; Load_Data overwrites them when a code was given.
        Gender.Value = 0
        IS_Colleague.Value = 0
        If Code_Data <> 0 Then Load_Data()
        Classe.Focus()
    End Sub
    Sub Load_Data() Handles Me.Z_L_Data
        If Code_Data = 0 Then Exit Sub
        ' If the fetch fails, the controls keep their defaults and nothing else is filled.
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub
        FirstName.Value = xCls_Object.FirstName.Value_NotNull
        LastName.Value = xCls_Object.LastName.Value_NotNull
        Gender.Value = xCls_Object.Gender.Value_NotNull
        Mobile.Value = xCls_Object.Mobile.Value_NotNull
        Mobile2.Value = xCls_Object.Mobile2.Value_NotNull
        Classe.Value = xCls_Object.Classe.Value_NotNull
        BrithYear.Value = xCls_Object.BrithYear.Value_NotNull
        Description.Value = xCls_Object.Description.Value_NotNull
        Code_SL_Marital.Value = xCls_Object.Code_SL_Marital.Value_NotNull
        Code_SL_Degree.Value = xCls_Object.Code_SL_Degree.Value_NotNull
        Code_SL_Jop.Value = xCls_Object.Code_SL_Jop.Value_NotNull
        Code_SL_Type.Value = xCls_Object.Code_SL_Type.Value_NotNull
        IS_Colleague.Value = xCls_Object.IS_Colleague.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
    End Sub
    ''' <summary>
    ''' ID_IDENTITY is filled by Data_Set and copied into Code_Data_Result.
    ''' </summary>
    Private Sub Save_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xNewData As New Z_Models.C_Customer
        With xNewData
            .FirstName.Value = FirstName.Value
            .LastName.Value = LastName.Value
            .Gender.Value = Gender.Value
            .Mobile.Value = Mobile.Value
            .Mobile2.Value = Mobile2.Value
            .Classe.Value = Classe.Value
            .BrithYear.Value = BrithYear.Value
            .Description.Value = Description.Value
            .Code_SL_Marital.Value = Code_SL_Marital.Value
            .Code_SL_Degree.Value = Code_SL_Degree.Value
            .Code_SL_Jop.Value = Code_SL_Jop.Value
            .Code_SL_Type.Value = Code_SL_Type.Value
            .IS_Colleague.Value = IS_Colleague.Value
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User

            ' Any Code_Data not above zero takes the new-record branch, which takes a fresh code
            ' from Data_Max and stamps Date_Create with the current time.
            If Code_Data > 0 Then
                ' ویرایش
                .Code_Customer.Value = xCls_Object.Code_Customer.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                ' ثبت جدید
                .Code_Customer.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        Result = Data_Set(xNewData, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        If Not Mobile.Check_Validate(Nothing) Then Exit Sub
        If Not LastName.Check_Validate(Nothing) Then Exit Sub
        If Not Code_Branch.Check_Validate(Nothing) Then Exit Sub
        If Not Code_SL_Type.Check_Validate(Nothing) Then Exit Sub
        ' Years from 1300 to 1400 inclusive pass; for example, 1401 or 1299 shows the warning on
        ' BrithYear.
        If BrithYear.Val_Value > 1400 Or BrithYear.Val_Value < 1300 Then PM_EmptyError(BrithYear, BrithYear.Caption, "سال تولد اشتباه وارد شده است", 2500, ToolTipIcon.Warning)
        ' Looks for other records with the same mobile, counting only stored values longer than
        ' five characters and excluding the record whose code equals Code_Data.
        Dim xListDuplicate = Data_List_Name(xCls_Object, xCls_Object.Mobile, Mobile.Value, String.Format(" AND Len({0}) > 5 AND {1} <> {2}", xCls_Object.Mobile.DB_Name, xCls_Object.Code_Customer.DB_Name, Code_Data))
        If xListDuplicate IsNot Nothing AndAlso xListDuplicate.Count > 0 Then
            ' Any answer other than Yes stops the save.
            If PM_MsgBox("این همراه در پرونده های زیر قبلا ذخیره شده است، آیا مایل به ادامه ذخیره هستید؟" & vbNewLine & Join(xListDuplicate.ToArray, vbNewLine), Public_Error.Msg_Type.Question, Mobile.Value, Public_Error.MSG_Button_Type.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If
        ' Reached only after every check above has passed or the user confirmed the duplicate.
        S_Data_Public(IS_Close)
    End Sub

End Class
End Namespace
