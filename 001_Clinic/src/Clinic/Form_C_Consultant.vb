' Shows one consultant record in input controls and writes it back. A nonzero Code_Data means
' edit: the record is read into xCls_Object and copied into the controls. Saving first checks
' three controls, then builds a fresh model from the control values. It keeps the stored key and
' creation date when editing, or takes a new key and the current time when adding. After
' Public_Data.Data_Set stores it, the form sends a sync for that key.
Namespace Clinic
Public Class Form_C_Consultant
    ''' <summary>
    ''' Filled by Load_Data and read again by Save_Data for the old picture code, key and creation
    ''' date; for a new record it is never filled.
    ''' </summary>
    Private xCls_Object As New Clinic.Z_Models.C_Consultant
    ''' <summary>
    ''' A Code_Data of 0 means a new record; any other value is the key of the record to load and
    ''' update.
    ''' </summary>
    Public Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub

#Region "Load"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gender and EduDegree start at 0 so a new record has a default choice; Load_Data replaces
        ' them when editing.
        Gender.Value = 0
        EduDegree.Value = 0
        If Code_Data = 0 Then
        Else
            Call Load_Data()
        End If
    End Sub
    ''' <summary>
    ''' Also runs when the base form raises Z_L_Data; if Data_Get reports failure, it returns and
    ''' leaves the controls as they are.
    ''' </summary>
    Private Sub Load_Data() Handles MyBase.Z_L_Data
        If Code_Data = 0 Then
        Else
            If Public_Data.Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub
            FirstName.Value = xCls_Object.FirstName.Value_NotNull
            LastName.Value = xCls_Object.LastName.Value_NotNull
            Gender.Value = xCls_Object.Gender.Value_NotNull
            CSN.Value = xCls_Object.CSN.Value_NotNull

            EduDegree.Value = xCls_Object.EduDegree.Value_NotNull
            Mobile.Value = xCls_Object.Mobile.Value_NotNull
            Email.Value = xCls_Object.Email.Value_NotNull
            Description.Value = xCls_Object.Description.Value_NotNull

            SessionPrice.Value = xCls_Object.SessionPrice.Value_NotNull
            ExtraPrice.Value = xCls_Object.ExtraPrice.Value_NotNull
            IS_Online_View.Value = xCls_Object.IS_Online_View.Value_NotNull
            IS_Online_Reserve.Value = xCls_Object.IS_Online_Reserve.Value_NotNull
            IS_Waiting_List.Value = xCls_Object.IS_Waiting_List.Value_NotNull
            ProfileDescription.Value = xCls_Object.ProfileDescription.Value_NotNull
            List_SL_Type.Value = xCls_Object.List_SL_Type.Value_NotNull

            Code_Branch.Value = xCls_Object.Code_Branch.Value_NotNull
            Status.Value = xCls_Object.Status.Value_NotNull

            '----------------PICTURE
            Dim Code_Picture As Long = xCls_Object.Code_Picture.Value_NotNull
            ' The picture is stored apart from the record and loaded as bytes by its code.
            Picture_Cate.Z_Load_Byte(Public_Data.Data_Load_Picture(Code_Picture))
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Set to the identity returned by the last save.
    ''' </summary>
    Dim Code_Data_Result As Double
#Region "Save"
    Private Sub Save_Data(ByRef ID_IDENTITY As Double, ByRef REsult As Boolean) Handles MyBase.Z_S_Data
        ' A new object, so only the fields set below are written, never stale values from
        ' xCls_Object.
        Dim xCls_Insert As New Clinic.Z_Models.C_Consultant
        '------------SAVE PICTURE
        Dim Code_Picture As Long = Public_Data.Data_Save_Picture(Picture_Cate.Value, xCls_Object.Code_Picture.Value_NotNull, Nothing, Nothing, Nothing, Nothing)
        '--------------------------------------------------------------------------------------
        With xCls_Insert
            .FirstName.Value = FirstName.Value
            .LastName.Value = LastName.Value
            .Gender.Value = Gender.Value
            .Mobile.Value = Mobile.Value
            .CSN.Value = CSN.Value

            .EduDegree.Value = EduDegree.Value
            .Email.Value = Email.Value
            .Description.Value = Description.Value

            .SessionPrice.Value = SessionPrice.Value
            .ExtraPrice.Value = ExtraPrice.Value
            .IS_Online_View.Value = IS_Online_View.Value
            .IS_Online_Reserve.Value = IS_Online_Reserve.Value
            .IS_Waiting_List.Value = IS_Waiting_List.Value
            .Code_Picture.Value = Code_Picture
            .ProfileDescription.Value = ProfileDescription.Value
            .List_SL_Type.Value = List_SL_Type.Value

            .Code_Branch.Value = Code_Branch.Value
            .Status.Value = Status.Value

            .Code_User.Value = E_Users.Code_User
            If Code_Data > 0 Then
                .Code_Consultant.Value = xCls_Object.Code_Consultant.Value
                '-----------------------------------------------------------------------
                .Date_Create.Value = xCls_Object.Date_Create.Value
            Else
                ' A new record takes its key from Data_Max on the same model type and its creation
                ' time from now.
                .Code_Consultant.Value = Public_Data.Data_Max(xCls_Object, Nothing, Nothing, Nothing)
                .Date_Create.Value = Now
            End If
            .Date_Update.Value = Now

            .Save_Setting.Value = PM_Save_Setting(Nothing)
        End With
        '--------------------------------------------------------------------------------------
        REsult = Public_Data.Data_Set(xCls_Insert, Code_Data, Nothing, ID_IDENTITY)
        ' For a new record Code_Data is 0, so the sync key is just the identity set by Data_Set.
        Public_Sync.Sync_Send_Consultant(Code_Data + ID_IDENTITY)
        '----------------------END UPDATE
        Code_Data_Result = ID_IDENTITY
    End Sub
    ''' <summary>
    ''' The checks run in order Mobile, LastName, Code_Branch; the first that fails stops the save,
    ''' and IS_Close is passed on unchanged.
    ''' </summary>
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles MyBase.Z_Save
        '----- CHECK VALIDATE
        If Mobile.Check_Validate(Nothing) = False Then Exit Sub
        If LastName.Check_Validate(Nothing) = False Then Exit Sub
        If Code_Branch.Check_Validate(Nothing) = False Then Exit Sub

        Call S_Data_Public(IS_Close)
    End Sub
#End Region

    Private Sub CSN_Z_Keylost(Sender As Object, e As KeyPressEventArgs) Handles CSN.Z_Keylost

    End Sub
End Class
End Namespace
