' Edits the branch record holding the SMS gateway and colleague-discount settings. The constructor
' stores the record key in the inherited Code_Data. When that key is nonzero, loading fills the
' controls from the model. Saving first checks the fields that are switched on, then builds a new
' model from the controls plus the loaded values, stores it with Data_Set and reloads the main
' settings on success.
Namespace Clinic
Public Class Form_S_Setting
    Inherits Form_Save

    ''' <summary>
    ''' Holds the record as loaded, so S_Data can copy back the fields this form does not show and a
    ''' save keeps them.
    ''' </summary>
    Dim xCls_Object As New Z_Models.S_Setting_Branch
    Dim Code_Data_Result As Double

    Public Sub New(Optional ByVal Code_Data As Double = 0)
        MyClass.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        ' Picks the first provider as the default, and L_Data overwrites it when a record exists.
        SMS_Provider.SelectedIndex = 0
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Code_Data = 0 Then Exit Sub
        L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        ' Checked again because L_Data also runs on the Z_L_Data event, not only from Form_Load.
        If Code_Data = 0 Then Exit Sub
        If Data_Get(xCls_Object, Code_Data) = False Then Exit Sub

        SMS_Provider.Value = xCls_Object.SMS_Provider.Value_NotNull
        SMS_LineNumber.Value = xCls_Object.SMS_LineNumber.Value_NotNull
        SMS_User.Value = xCls_Object.SMS_User.Value_NotNull

        ' The password is stored encrypted with the same key used in S_Data, so both must change
        ' together.
        SMS_Pass.Value = ERP.Public.Public_Main.PM_DecryptStr(xCls_Object.SMS_Pass.Value_NotNull, "SMS_ECN$#X")
        IS_SMS_Reserve.Value = xCls_Object.IS_SMS_Reserve.Value
        SMS_Reservation.Value = xCls_Object.SMS_Reservation.Value_NotNull
        IS_SMS_RND.Value = xCls_Object.IS_SMS_RND.Value
        SMS_RND.Value = xCls_Object.SMS_RND.Value_NotNull
        ' Val turns the stored text into a number and gives 0 for text that does not start with
        ' digits.
        ColleagueDiscount1.Value = Val(xCls_Object.ColleagueDiscount1.Value_NotNull)
        ColleagueDiscount2.Value = Val(xCls_Object.ColleagueDiscount2.Value_NotNull)
    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls As New Z_Models.S_Setting_Branch
        With xCls
            ' Copying the loaded key ties the save to the existing record, and for a new record it
            ' comes from an unloaded model.
            .Code_S_Setting_Branch.Value = xCls_Object.Code_S_Setting_Branch.Value
            .SMS_Provider.Value = SMS_Provider.Value
            .SMS_LineNumber.Value = SMS_LineNumber.Value
            .SMS_User.Value = SMS_User.Value
            .SMS_Pass.Value = ERP.Public.Public_Main.PM_EncryptStr(SMS_Pass.Value, "SMS_ECN$#X")
            .Date_Update.Value = Now

            .IS_SMS_Reserve.Value = IS_SMS_Reserve.Value
            .SMS_Reservation.Value = SMS_Reservation.Value
            .IS_SMS_RND.Value = IS_SMS_RND.Value
            .SMS_RND.Value = SMS_RND.Value
            ' These two flags are always saved as 1, whatever was stored before.
            .IS_SMS_WEB.Value = 1
            .IS_SMS_ForPay.Value = 1
            .ColleagueDiscount1.Value = ColleagueDiscount1.Value
            .ColleagueDiscount2.Value = ColleagueDiscount2.Value
            .Timer_Send.Value = xCls_Object.Timer_Send.Value
            .Timer_Recive.Value = xCls_Object.Timer_Recive.Value
            .TOP_COUNT.Value = xCls_Object.TOP_COUNT.Value
            .Date_Create.Value = xCls_Object.Date_Create.Value
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting()
            .Code_Branch.Value = xCls_Object.Code_Branch.Value

            'کاربر جاری
            .Code_User.Value = E_Users.Code_User

            'قابت معتبر و در دسترس
            .Status.Value = 1
        End With

        'ذخیره اطلاعات
        Result = Data_Set(xCls, Code_Data, , ID_IDENTITY)
        'اگر عمیات موفق بود
        If Result Then
            'بار گذاری مجدد تنظیمات اصلی
            Setting_First_Load()
        End If
        ' Set even when the save fails.
        Code_Data_Result = ID_IDENTITY
    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        'کنترل خالی نبودن
        If IS_SMS_Reserve.Value = -1 Then
            If SMS_Reservation.Check_Validate() = False Then Exit Sub
        End If

        'کنترل خالی نبودن
        If IS_SMS_RND.Value = -1 Then
            If SMS_RND.Check_Validate() = False Then Exit Sub
        End If

        'ذخیره اطلاعات
        S_Data_Public(IS_Close)
    End Sub

    Private Sub IS_Reserve_CheckedChanged(sender As Object, e As EventArgs) Handles IS_SMS_Reserve.CheckedChanged
        ' Any nonzero value counts as on, which matches the -1 test in Form_Z_Save.
        SMS_Reservation.Enabled = IS_SMS_Reserve.Value <> 0
    End Sub

    Private Sub IS_RND_CheckedChanged(sender As Object, e As EventArgs) Handles IS_SMS_RND.CheckedChanged
        SMS_RND.Enabled = IS_SMS_RND.Value <> 0
    End Sub
End Class
End Namespace
