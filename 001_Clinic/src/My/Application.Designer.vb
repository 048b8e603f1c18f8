Option Strict On
Option Explicit On

Namespace My
    ' The application model of MyType WindowsForms: sign in first, then the main window.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' A cancelled sign-in ends the program before any main form exists.
        ''' </summary>
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As Global.System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            Using Login As New Global.Clinic.Form_Login
                If Login.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then Return False
            End Using
            Global.Clinic.Setting_First_Load()
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.My.Forms.MdiMainForm
        End Sub
    End Class
End Namespace
