' Stand-in for the maker's framework (ERP.Tools.UC_TextBox): a caption and a text box. Noe_Text
' says what may be typed (digits for the number and phone kinds, also a decimal point for
' Number_18_3 and FarsiNumber; Number_18_3 shows thousands separators); Value gives the text with
' Latin digits and no separators. A refused key raises Z_Keylost.

Namespace ERP.Tools

    Public Class UC_TextBox
        Inherits UC_Object

        Private WithEvents Txt As New TextBox
        Private _Noe_Text As ERP.Public.EMVC.V_Object.DataType

        ''' <summary>Raised for a key that the kind of text refuses.</summary>
        Public Event Z_Keylost(ByVal Sender As Object, ByVal e As KeyPressEventArgs)

        ''' <summary>True: Enter moves to the next control (a multi-line box then takes no new lines).</summary>
        Public Property IS_NextFocus As Boolean = True

        Public Sub New()
            Set_Input(Txt)
        End Sub

        Public Property Value As String
            Get
                Dim s As String = Txt.Text
                If Is_Number() Then s = Latin_Digits(s).Replace(",", "").Trim
                Return s
            End Get
            Set(ByVal value As String)
                Txt.Text = If(value, "")
                Format_Text()
                Mark_Error(False)
            End Set
        End Property

        ''' <summary>The value as a number (Val: 0 when it is none).</summary>
        Public ReadOnly Property Val_Value As Double
            Get
                Return Val(Value)
            End Get
        End Property

        Public Property Noe_Text As ERP.Public.EMVC.V_Object.DataType
            Get
                Return _Noe_Text
            End Get
            Set(ByVal value As ERP.Public.EMVC.V_Object.DataType)
                _Noe_Text = value
                Txt.RightToLeft = If(Is_Number(), RightToLeft.No, RightToLeft.Inherit)
                Format_Text()
            End Set
        End Property

        Public Property Max_Len As Integer
            Get
                Return Txt.MaxLength
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then Txt.MaxLength = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return Txt.PasswordChar
            End Get
            Set(ByVal value As Char)
                Txt.PasswordChar = value
            End Set
        End Property

        Public Property Z_ReadOnly As Boolean
            Get
                Return Txt.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Txt.ReadOnly = value
            End Set
        End Property

        Protected Overrides Function Is_Empty() As Boolean
            Return Value.Trim = ""
        End Function

        ''' <summary>True for the kinds that take digits only, or digits and a decimal point.</summary>
        Private Function Is_Number() As Boolean
            Return Allows_Point() OrElse Digits_Only()
        End Function

        Private Function Digits_Only() As Boolean
            Select Case _Noe_Text
                Case ERP.Public.EMVC.V_Object.DataType.INTEGER, ERP.Public.EMVC.V_Object.DataType.Int, ERP.Public.EMVC.V_Object.DataType.NumberInt,
                     ERP.Public.EMVC.V_Object.DataType.Number, ERP.Public.EMVC.V_Object.DataType.NumberString, ERP.Public.EMVC.V_Object.DataType.Code_Count,
                     ERP.Public.EMVC.V_Object.DataType.PhoneNumber, ERP.Public.EMVC.V_Object.DataType.FormatPhone
                    Return Not Allows_Point()
            End Select
            Return False
        End Function

        Private Function Allows_Point() As Boolean
            Return _Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number_18_3 OrElse _Noe_Text = ERP.Public.EMVC.V_Object.DataType.FarsiNumber
        End Function

        ''' <summary>Number_18_3 shows thousands separators and up to three decimals.</summary>
        Private Sub Format_Text()
            If _Noe_Text <> ERP.Public.EMVC.V_Object.DataType.Number_18_3 Then Exit Sub
            Dim s As String = Value
            Dim d As Double
            If s <> "" AndAlso Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                Txt.Text = d.ToString("#,0.###", Globalization.CultureInfo.InvariantCulture)
            End If
        End Sub

        Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txt.KeyPress
            If Not Is_Number() OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            Dim c As Char = Latin_Digits(e.KeyChar.ToString)(0)
            If Char.IsDigit(c) Then Exit Sub
            If c = "."c AndAlso Allows_Point() AndAlso Not Txt.Text.Contains(".") Then Exit Sub
            e.Handled = True
            RaiseEvent Z_Keylost(Me, e)
        End Sub

        Private Sub Txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txt.KeyDown
            If e.KeyCode = Keys.Enter AndAlso IS_NextFocus Then
                e.SuppressKeyPress = True
                If Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Private Sub Txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Txt.TextChanged
            Mark_Error(False)
        End Sub

        Private Sub Txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt.Leave
            Format_Text()
        End Sub

        ''' <summary>A box taller than two lines of its font takes several lines.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            If Txt IsNot Nothing Then ' Nothing during the base constructor
                Dim Multi As Boolean = Height > Font.Height * 2 + 8
                If Txt.Multiline <> Multi Then
                    Txt.Multiline = Multi
                    Txt.ScrollBars = If(Multi, ScrollBars.Vertical, ScrollBars.None)
                End If
                Txt.AcceptsReturn = Multi AndAlso Not IS_NextFocus
            End If
            MyBase.OnLayout(e)
        End Sub
    End Class

End Namespace
