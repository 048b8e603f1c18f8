' Modal dialog that lets the caller pick a status and edit its description, returning both through
' ByRef arguments.
Namespace Clinic
Public Class Form_C_Status

    Sub New(ByVal Caption As String, ByRef IS_OK As Boolean, ByRef DefStatus As Integer, ByRef Description As String)

        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = Caption
        ' A negative default falls back to the first entry.
        If DefStatus >= 0 Then
            Status.SelectedIndex = DefStatus
        Else
            Status.SelectedIndex = 0
        End If
        StatusDescription.Value = Description
        ' IS_OK, DefStatus and Description keep the caller's values unless the dialog returns Yes.
        If Me.ShowDialog = DialogResult.Yes Then
            IS_OK = True
            DefStatus = Status.Value
            Description = StatusDescription.Value
        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Result = True
    End Sub
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' Saving stops if the description fails validation.
        If Not StatusDescription.Check_Validate(Nothing) Then Return
        S_Data_Public(True)
    End Sub
End Class
End Namespace
