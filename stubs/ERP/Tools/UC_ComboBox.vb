' Stand-in for the maker's framework (ERP.Tools.UC_ComboBox): a caption and a drop-down list whose
' Value is the index of the chosen item (-1 for none).

Namespace ERP.Tools

    Public Class UC_ComboBox
        Inherits UC_Object

        Private WithEvents Cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Set_Input(Cmb)
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Cmb.Items
            End Get
        End Property

        ''' <summary>The chosen item's index; an index past the items chooses none.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return Cmb.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Cmb.SelectedIndex = If(value >= 0 AndAlso value < Cmb.Items.Count, value, -1)
            End Set
        End Property

        ''' <summary>
        ''' The chosen index. It takes what the models hold: a number, a number as text, or a
        ''' Boolean (True is 1); empty and DBNull choose none.
        ''' </summary>
        Public Property Value As Object
            Get
                Return Cmb.SelectedIndex
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse CStr(value) = "" Then
                    SelectedIndex = -1
                ElseIf TypeOf value Is Boolean Then
                    SelectedIndex = If(CBool(value), 1, 0)
                Else
                    SelectedIndex = CInt(Val(CStr(value)))
                End If
            End Set
        End Property

        Protected Overrides Function Is_Empty() As Boolean
            Return Cmb.SelectedIndex < 0
        End Function

        Private Sub Cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cmb.SelectedIndexChanged
            Mark_Error(False)
            RaiseEvent SelectedIndexChanged(Me, e)
        End Sub
    End Class

End Namespace
