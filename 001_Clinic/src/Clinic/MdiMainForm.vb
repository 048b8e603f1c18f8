Imports Clinic.Z_Models
Namespace Clinic
''' <summary>
''' The main window: one menu per category of E_Users.Z_Form_Access with an item per form the user
''' may list (each opens Form_List), the calendars, and a status strip with the signed-in user and
''' TS_Sync, where Public_Sync reports.
''' </summary>
Public Class MdiMainForm
    Inherits Form
    Friend Menu_Main As New MenuStrip
    Friend Status_Main As New StatusStrip
    Friend TS_User As New ToolStripStatusLabel
    Friend TS_Sync As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
    Friend WithEvents Timer_Send As New Timer
    Friend WithEvents Timer_Recive As New Timer

    Sub New()
        Text = "کلینیک"
        IsMdiContainer = True
        Size = New Size(1000, 700)
        StartPosition = FormStartPosition.CenterScreen
        Status_Main.Items.AddRange({TS_User, TS_Sync})
        Controls.Add(Menu_Main) : Controls.Add(Status_Main)
        MainMenuStrip = Menu_Main
    End Sub

    Private Sub MdiMainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Menus As New Dictionary(Of Integer, ToolStripMenuItem)
        For Each xAccess In E_Users.Z_Form_Access
            If [Enum].IsDefined(GetType(MVC_Classes.Category), xAccess.Type) Then
                Menus(xAccess.Type) = New ToolStripMenuItem(xAccess.Caption)
            ElseIf xAccess.IS_List AndAlso Menus.ContainsKey(xAccess.Category) Then
                Dim xType As MVC_Classes.Table_Type = xAccess.Type
                Menus(xAccess.Category).DropDownItems.Add(xAccess.Caption, Nothing, Sub() Open_List(xType))
            End If
        Next
        ' The branch settings have no list: users who have the Setting menu open its form from there.
        Dim Menu_Setting As ToolStripMenuItem = Nothing
        If Menus.TryGetValue(MVC_Classes.Category.Setting, Menu_Setting) AndAlso Menu_Setting.DropDownItems.Count > 0 Then
            Menu_Setting.DropDownItems.Add(New S_Setting_Branch().Z_Caption, Nothing, Sub() Open_Setting())
        End If
        For Each xMenu In Menus.Values
            If xMenu.DropDownItems.Count > 0 Then Menu_Main.Items.Add(xMenu)
        Next
        Dim Menu_Calendar As New ToolStripMenuItem("تقویم")
        Menu_Calendar.DropDownItems.Add("تقویم نوبت ها", Nothing, Sub() Load_Scheduler_Nobat(False))
        Menu_Calendar.DropDownItems.Add("تقویم کاربران", Nothing, Sub() Load_Scheduler_User(False))
        Menu_Calendar.DropDownItems.Add("داشبورد", Nothing, Sub() Load_Dashboard(Me))
        Menu_Main.Items.Add(Menu_Calendar)
        Dim xUser As New S_User_Setting
        ' The branch's sync intervals are in minutes; 0 leaves that timer off.
        Start_Timer(Timer_Send, Public_Main.Setting_Branch.Timer_Send.Value_NotNull)
        Start_Timer(Timer_Recive, Public_Main.Setting_Branch.Timer_Recive.Value_NotNull)
        If Data_Get(xUser, E_Users.Code_User) Then TS_User.Text = "کاربر: " & xUser.Name_User.Value_NotNull & " " & xUser.Fame_User.Value_NotNull
    End Sub

    Private Shared Sub Start_Timer(xTimer As Timer, Minutes As Object)
        If Val(Minutes) <= 0 Then Return
        xTimer.Interval = CInt(Val(Minutes) * 60000)
        xTimer.Start()
    End Sub

    Private Sub Timer_Send_Tick(sender As Object, e As EventArgs) Handles Timer_Send.Tick
        Sync_Send_ALL()
    End Sub

    Private Sub Timer_Recive_Tick(sender As Object, e As EventArgs) Handles Timer_Recive.Tick
        Recive_ForPay()
    End Sub

    ''' <summary>The signed-in branch's settings row; a save reloads the settings (Setting_First_Load).</summary>
    Friend Sub Open_Setting()
        Using Mofrm As New Form_S_Setting(Public_Main.Setting_Branch.Code_S_Setting_Branch.Value_NotNull)
            Mofrm.ShowDialog(Me)
        End Using
    End Sub

    Friend Function Open_List(xTable_Type As MVC_Classes.Table_Type) As Form_List
        Dim Mofrm As New Form_List(xTable_Type) With {.MdiParent = Me}
        Mofrm.Show()
        Return Mofrm
    End Function
End Class
End Namespace
