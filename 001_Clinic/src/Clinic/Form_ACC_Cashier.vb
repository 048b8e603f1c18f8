' Edit form for one ACC_Cashier record: a nonzero Code_Data loads that record into the inputs and
' locks Code_Branch, while zero starts a blank form. On save, the Z_Save handler checks
' Name_Cashier, Fame_Cashier and Code_Branch and then hands off to the base form's S_Data_Public.
' S_Data, which handles the base Z_S_Data event, copies the inputs into a fresh model and writes
' it with Data_Set.
Imports Clinic.Z_Models
Imports ERP

Namespace Clinic
Public Class Form_ACC_Cashier
    Inherits Form_Save

    ''' <summary>
    ''' Holds the record loaded by L_Data; S_Data reads its code and creation date when editing, so
    ''' it must be loaded before an existing record is saved.
    ''' </summary>
    Private xCls_Object As New Z_Models.ACC_Cashier

    Private Code_Data_Result As Double

    ''' <summary>
    ''' Code_Data of 0 means a new record; any other value selects the record to load.
    ''' </summary>
    Public Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub

#Region "Load"
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Code_Data = 0 Then
        Else
            L_Data()
        End If
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        If Code_Data = 0 Then Exit Sub

        '' دیتاهایی که نمایش داده میشه
        If Public_Data.Data_Get(xCls_Object, Code_Data) Then
            Name_Cashier.Value = xCls_Object.Name_Cashier.Value_NotNull
            Fame_Cashier.Value = xCls_Object.Fame_Cashier.Value_NotNull
            Price_Min.Value = xCls_Object.Price_Min.Value_NotNull
            Price_Max.Value = xCls_Object.Price_Max.Value_NotNull
            Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
            Status.Value = xCls_Object.Status.Value_NotNull
            ' Once a record exists its branch is fixed, so an edit cannot move the cashier to
            ' another branch.
            Code_Branch.Enabled = False
        End If
    End Sub


    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Data_Save As New Z_Models.ACC_Cashier
        With xCls_Data_Save
            .Name_Cashier.Value = Name_Cashier.Value
            .Fame_Cashier.Value = Fame_Cashier.Value
            .Price_Min.Value = Price_Min.Value
            .Price_Max.Value = Price_Max.Value
            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            ' An existing record keeps its stored code and creation date; a new one takes its code
            ' from Data_Max and the current time.
            If Code_Data > 0 Then
                .Code_Cashier.Value = xCls_Object.Code_Cashier.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                .Code_Cashier.Value = Public_Data.Data_Max(xCls_Object)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting(Nothing)
        End With

        Result = Public_Data.Data_Set(xCls_Data_Save, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub

    ''' <summary>
    ''' بسنن فرم در صورت ذخیره شدن اطلاعات
    ''' </summary>
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        '' کنترل اولیه برای چک کردن مقادیر
        If Name_Cashier.Check_Validate = False Then Exit Sub
        If Fame_Cashier.Check_Validate = False Then Exit Sub
        If Code_Branch.Check_Validate = False Then Exit Sub

        '' ارسال کردن 
        MyBase.S_Data_Public(IS_Close)

    End Sub
#End Region

End Class
End Namespace
