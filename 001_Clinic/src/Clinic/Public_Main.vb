Namespace Clinic
''' <summary>
''' The program's state: the settings row of the signed-in user's branch, and today's Persian date.
''' </summary>
Module Public_Main
    Public Setting_Branch As New Z_Models.S_Setting_Branch

    ''' <summary>Today in the Persian calendar, yyyy/MM/dd.</summary>
    ReadOnly Property MeDate As String
        Get
            Dim xPC As New Globalization.PersianCalendar
            Return String.Format("{0:0000}/{1:00}/{2:00}", xPC.GetYear(Today), xPC.GetMonth(Today), xPC.GetDayOfMonth(Today))
        End Get
    End Property

    ''' <summary>
    ''' Loads Setting_Branch for the user's branch, brings the database up to date from its highest
    ''' S_Version and connects the SMS panel.
    ''' </summary>
    Sub Setting_First_Load()
        Dim xUser As New Z_Models.S_User_Setting, xSetting As New Z_Models.S_Setting_Branch, xVersion As New Z_Models.S_Version
        If Data_Get(xUser, E_Users.Code_User) Then
            Dim xPA As New ERP.Data.Data_ParametrCollection
            xPA.Add("@Code_Branch", SqlDbType.Float, xUser.Code_Branch.Value_NotNull)
            Dim Code_Setting As Double = Val(Data_Find_Data_PR("SELECT " & xSetting.Z_Name_PK & " FROM " & xSetting.Z_Name_Table & " WHERE " & xSetting.Code_Branch.DB_Name &
                                                           " = @Code_Branch ORDER BY " & xSetting.Z_Name_PK, xPA) & "")
            If Code_Setting > 0 AndAlso Data_Get(xSetting, Code_Setting) Then Setting_Branch = xSetting
        End If
        Public_Update_Master(Data_Find_Data_PR("SELECT MAX(" & xVersion.Name_Version.DB_Name & ") FROM " & xVersion.Z_Name_Table, Nothing) & "")
        SMS_Connect()
    End Sub
End Module
End Namespace
