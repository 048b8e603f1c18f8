Namespace Clinic
''' <summary>
''' The program's messages: a log file beside the program, a message box with the program's kinds
''' and buttons, and a balloon on a control that holds a wrong value.
''' </summary>
Module Public_Error
    Enum Msg_Type
        Information
        Question
        Warning
        [Error]
    End Enum
    Enum MSG_Button_Type
        OK
        OKCancel
        YesNo
        YesNoCancel
    End Enum

    ''' <summary>Appends a dated line to LogFile.log in the program's folder; a log that cannot be written is skipped.</summary>
    Sub PM_Error_Log(Section As String, LogFile As String, Message As String)
        Try
            IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, LogFile & ".log"),
                                  Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Section & vbTab & Message & vbNewLine)
        Catch ex As Exception
        End Try
    End Sub

    Function PM_MsgBox(Text As String, Type As Msg_Type, Title As String, Buttons As MSG_Button_Type) As MsgBoxResult
        Dim xIcon() As MessageBoxIcon = {MessageBoxIcon.Information, MessageBoxIcon.Question, MessageBoxIcon.Warning, MessageBoxIcon.Error}
        Dim xButtons() As MessageBoxButtons = {MessageBoxButtons.OK, MessageBoxButtons.OKCancel, MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel}
        Return CType(MessageBox.Show(Text, Title, xButtons(Buttons), xIcon(Type), MessageBoxDefaultButton.Button1,
                                     MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign), MsgBoxResult)
    End Function

    ''' <summary>Shows Message in a balloon on Ctrl for Duration milliseconds and puts the focus there.</summary>
    Sub PM_EmptyError(Ctrl As Control, Caption As String, Message As String, Duration As Integer, Icon As ToolTipIcon)
        Dim xTip As New ToolTip With {.IsBalloon = True, .ToolTipIcon = Icon, .ToolTipTitle = Caption}
        AddHandler Ctrl.Disposed, Sub() xTip.Dispose()
        Ctrl.Focus()
        xTip.Show(Message, Ctrl, Ctrl.Width \ 2, Ctrl.Height \ 2, Duration)
    End Sub
End Module
End Namespace
