' Stand-in for the maker's framework (ERP.Tools): the plain controls the program's forms build on.

Namespace ERP.Tools

    ''' <summary>A button of the framework's forms.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class

    ''' <summary>A group box of the framework's forms.</summary>
    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox
    End Class

    ''' <summary>
    ''' A check box whose Value is -1 when checked and 0 when not. It takes what the models hold:
    ''' a number (non-zero checks), a Boolean, or DBNull/empty (unchecked).
    ''' </summary>
    Public Class Checkbox
        Inherits System.Windows.Forms.CheckBox

        Public Property Value As Object
            Get
                Return CShort(If(Checked, -1, 0))
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse CStr(value) = "" Then
                    Checked = False
                ElseIf TypeOf value Is Boolean Then
                    Checked = CBool(value)
                Else
                    Checked = Val(CStr(value)) <> 0
                End If
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The base form of the framework's windows. The designers were laid out for the maker's form
    ''' font, which this machine lacks: scaling to the font is switched off so that their pixel
    ''' layout stands as written.
    ''' </summary>
    Public Class Form
        Inherits System.Windows.Forms.Form

        Public Shadows Property AutoScaleMode As AutoScaleMode
            Get
                Return MyBase.AutoScaleMode
            End Get
            Set(ByVal value As AutoScaleMode)
            End Set
        End Property
    End Class

End Namespace
