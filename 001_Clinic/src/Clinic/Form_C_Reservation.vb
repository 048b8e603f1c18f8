Imports Clinic.Z_Models
Namespace Clinic
Public Class Form_C_Reservation
    ''' <summary>
    ''' Holds the record as L_Data loaded it. On an edit, S_Data copies its key, creation date,
    ''' Code_Online, NEWID_Reserv and PaymentRND into the saved copy. For a new record it only
    ''' serves Data_Max as the model that names the table.
    ''' </summary>
    Dim xCls_Object As New C_Reservation
    ''' <summary>
    ''' Key of the last successful save, taken from the saved model and passed to
    ''' SMS_Send_Reservation.
    ''' </summary>
    Private Code_Data_Result As Double
    ' Reason of a cancellation, asked by Form_C_Status.
    Private Status_Description As String = ""
    ''' <summary>
    ''' Set only after Data_Set succeeds; Form_FormClosing reads it.
    ''' </summary>
    Private IS_Saved As Boolean
    ' Whether the loaded reservation was active; a new one counts as active.
    Private Was_Active As Boolean = True

    Public Sub New(Optional ByVal Code_Data As Long = 0,
                   Optional ByVal Code_Consultant As Long = 0,
                   Optional ByVal Date_Start As Date = Nothing)
        ' Code_Data 0 means a new reservation for this consultant at this start.
        Me.Code_Data = Code_Data

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
        ' Me. is needed because the parameter Code_Consultant hides the control of the same name
        ' inside the constructor.
        Me.Code_Consultant.Value = Code_Consultant
        ' A Date compared with Nothing is compared with Date.MinValue, so both an omitted start
        ' and an explicit MinValue take this branch.
        If Date_Start = Nothing Then
            Start_Time.Reset_Date(0, 0)
        Else
            Start_Time.Miladi_Value = Date_Start
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.Code_Data = 0 Then Exit Sub
        L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        ' L_Data also runs on Z_L_Data, not only from Form_Load, so it repeats the guard for a new
        ' record.
        If Me.Code_Data = 0 Then Exit Sub
        ' On False, no row has this key or the read failed, and the controls keep the values the
        ' constructor gave them.
        If Data_Get(xCls_Object, Me.Code_Data, Nothing, Nothing) = False Then Exit Sub
        Code_Customer.Value = xCls_Object.Code_Customer.Value_NotNull
        Code_Consultant.Value = xCls_Object.Code_Consultant.Value_NotNull
        Start_Time.Miladi_Value = xCls_Object.Start_Time.Value_NotNull
        Code_SL_Type.Value = xCls_Object.Code_SL_Type.Value_NotNull
        ' Val turns a stored amount into a number; text that is not numeric gives 0.
        TotalPrice.Value = Val(xCls_Object.TotalPrice.Value_NotNull)
        ColleagueDiscount.Value = Val(xCls_Object.ColleagueDiscount.Value_NotNull)
        ConsultantDiscount.Value = Val(xCls_Object.ConsultantDiscount.Value_NotNull)
        PriceDiscount.Value = Val(xCls_Object.PriceDiscount.Value_NotNull)
        PaymentCash.Value = Val(xCls_Object.PaymentCash.Value_NotNull)
        PaymentPOS.Value = Val(xCls_Object.PaymentPOS.Value_NotNull)
        PaymentOnline.Value = Val(xCls_Object.PaymentOnline.Value_NotNull)
        Description.Value = xCls_Object.Description.Value_NotNull
        Status_Description = xCls_Object.StatusDescription.Value_NotNull
        Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
        ' Form_Z_Save compares this with the current status. Going from active to inactive counts
        ' as a cancellation; a record that was already inactive saves without asking.
        Was_Active = Status.Checked
        ' Called here because the Leave handlers fire only when the user leaves a field.
        Calc_Remaining()
        ' The branch cannot be changed once an existing record is loaded.
        Code_Branch.Enabled = False
    End Sub

    ''' <summary>
    ''' Remaining as the model computes it: the total less cash, POS, the plain discount and online.
    ''' </summary>
    Private Sub Calc_Remaining() Handles TotalPrice.Leave, PriceDiscount.Leave, PaymentCash.Leave, PaymentPOS.Leave
        ' ColleagueDiscount and ConsultantDiscount are not subtracted. Example: total 1,000,000,
        ' cash 300,000, POS 200,000, discount 50,000 and online 0 gives 450,000.
        Remaining.Value = TotalPrice.Val_Value - (PaymentCash.Val_Value + PaymentPOS.Val_Value + PriceDiscount.Val_Value + PaymentOnline.Val_Value)
    End Sub

    ''' <summary>
    ''' Builds a fresh model rather than editing xCls_Object, so a failed save leaves the loaded
    ''' values in place for another attempt. Result and ID_IDENTITY go back to whoever raised
    ''' Z_S_Data.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xSave_Object As New C_Reservation
        With xSave_Object
            .Code_Customer.Value = Code_Customer.Value
            .Code_Consultant.Value = Code_Consultant.Value
            ' The same control supplies the date part here and the full date and time on the next
            ' line.
            .Date_Reservation.Value = Start_Time.Date_Value
            .Start_Time.Value = Start_Time.Miladi_Value
            .Code_SL_Type.Value = Code_SL_Type.Value
            .TotalPrice.Value = TotalPrice.Val_Value
            .ColleagueDiscount.Value = ColleagueDiscount.Val_Value
            .ConsultantDiscount.Value = ConsultantDiscount.Val_Value
            .PriceDiscount.Value = PriceDiscount.Val_Value
            .PaymentCash.Value = PaymentCash.Val_Value
            .PaymentPOS.Value = PaymentPOS.Val_Value
            .PaymentOnline.Value = PaymentOnline.Val_Value
            .Description.Value = Description.Value
            .StatusDescription.Value = Status_Description
            .Status.Value = Status.Checked
            .Code_Branch.Value = Code_Branch.Value
            .Code_User.Value = E_Users.Code_User
            ' An edit keeps the key, creation date and online-payment fields read by L_Data.
            If Me.Code_Data > 0 Then
                .Code_Reservation.Value = xCls_Object.Code_Reservation.Value
                .Date_Create.Value = xCls_Object.Date_Create.Value
                .Code_Online.Value = xCls_Object.Code_Online.Value
                .NEWID_Reserv.Value = xCls_Object.NEWID_Reserv.Value
                .PaymentRND.Value = xCls_Object.PaymentRND.Value
            Else
                ' Data_Max returns the largest stored key plus one, so an empty table gives 1 and
                ' a largest key of 41 gives 42. Code_Online and PaymentRND stay unset for a new
                ' record.
                .Code_Reservation.Value = Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
                .NEWID_Reserv.Value = Guid.NewGuid()
            End If
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        ' Data_Set inserts when Code_Data is 0 and updates otherwise. On False, IS_Saved stays
        ' False and no SMS is sent.
        Result = Data_Set(xSave_Object, Me.Code_Data, Nothing, ID_IDENTITY)
        If Result = False Then Exit Sub
        ' Read from the model rather than ID_IDENTITY, which Data_Set sets to 0 on an update.
        Code_Data_Result = xSave_Object.Code_Reservation.Value
        IS_Saved = True
        ' The client hears of an active reservation by SMS.
        If Status.Checked Then SMS_Send_Reservation(Code_Data_Result)
    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' The checks run in order, and the first control that fails stops the save.
        If Code_Customer.Check_Validate(Nothing) = False Then Exit Sub
        If Code_Consultant.Check_Validate(Nothing) = False Then Exit Sub
        If Code_SL_Type.Check_Validate(Nothing) = False Then Exit Sub
        If TotalPrice.Check_Validate(Nothing) = False Then Exit Sub
        If Status.Checked Then
            ' One active reservation per consultant and hour.
            If Check_Reserve_Time(Me.Code_Data, Code_Consultant.Value, Start_Time.Miladi_Value) Then
                PM_EmptyError(Start_Time, Start_Time.Caption, "این ساعت برای این مشاور قبلا نوبت داده شده است", 2500, ToolTipIcon.Warning)
                Exit Sub
            End If
        ElseIf Was_Active Then
            ' Cancelling asks who cancelled and why.
            Dim IS_OK As Boolean = False, DefStatus As Integer = -1, xDescription As String = Status_Description
            ' IS_OK and xDescription are read right after the status form is disposed. If IS_OK is
            ' False, the save stops and Status_Description keeps its old value.
            Dim _Form As New Form_C_Status("کنسل " & xCls_Object.Z_Caption, IS_OK, DefStatus, xDescription)
            _Form.Dispose()
            If IS_OK = False Then Exit Sub
            Status_Description = xDescription
        End If
        ' Status_Description must be set before this call, because S_Data copies it into the saved
        ' record.
        S_Data_Public(IS_Close)
    End Sub

    ' A save that keeps the form open still answers Yes when the form closes.
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The e.Cancel check leaves DialogResult alone when the close has been cancelled.
        If IS_Saved AndAlso Not e.Cancel Then Me.DialogResult = DialogResult.Yes
    End Sub
End Class
End Namespace
