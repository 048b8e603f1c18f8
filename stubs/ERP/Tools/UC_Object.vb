' Stand-in for the maker's framework (ERP.Tools.UC_Object): the base of the labelled input
' controls. A control is a caption on the right, a red "*" when Validate_Visible, and its input
' filling the rest (or Text_Size wide when Text_Auto_Size is Custom).

Namespace ERP.Tools

    Public Class UC_Object
        Inherits UserControl

        ''' <summary>How the input is sized. The designers spell "fill what the caption leaves" several ways.</summary>
        Public Enum Noe_Size
            Custom = 0
            Auto = 1
            AutoSize = 1
            Noe_1 = 1
            Full = 1
            Normal = 1
            Text_Auto_Med = 1
            Small_Size = 1
            Big = 1
            BigSize = 1
            Large = 1
        End Enum

        Protected ReadOnly Lbl_Caption As New Label With {.Dock = DockStyle.Right, .TextAlign = ContentAlignment.MiddleRight, .Width = 100}
        Protected ReadOnly Lbl_Validate As New Label With {.Dock = DockStyle.Right, .Text = "*", .ForeColor = Color.Red, .Width = 14, .Visible = False, .TextAlign = ContentAlignment.MiddleCenter}
        Private _Input As Control
        Private _Text_Size As Integer
        Private _Text_Auto_Size As Noe_Size = Noe_Size.Auto
        Private _Color_Input As Color

        ''' <summary>True: leaving the input empty marks it.</summary>
        Public Property IS_Validate As Boolean

        Public Sub New()
            Lbl_Caption.Padding = New Padding(0, 0, 4, 0)
            AddHandler Lbl_Caption.TextChanged, AddressOf Fit_Caption
            AddHandler Lbl_Caption.SizeChanged, AddressOf Fit_Caption
            AddHandler FontChanged, AddressOf Fit_Caption
            Controls.Add(Lbl_Validate)
            Controls.Add(Lbl_Caption)
            Size = New Size(400, 36)
        End Sub

        ' The designers' Persian face is not on this machine, and under Mono a caption's first
        ' (rightmost) letter is drawn a few pixels past the label's edge and a caption wider than the
        ' label wraps out of sight: the caption keeps a right margin and a font small enough for one line.
        Private Sub Fit_Caption(sender As Object, e As EventArgs)
            Dim xFont As Font = Font
            While xFont.Size > 6 AndAlso TextRenderer.MeasureText(Lbl_Caption.Text, xFont).Width > Lbl_Caption.Width - Lbl_Caption.Padding.Horizontal
                xFont = New Font(xFont.FontFamily, xFont.Size - 0.5F, xFont.Style, xFont.Unit, xFont.GdiCharSet)
            End While
            Lbl_Caption.Font = xFont
        End Sub

        ''' <summary>Puts the derived control's input beside the caption.</summary>
        Protected Sub Set_Input(ByVal Input As Control)
            _Input = Input
            Controls.Add(Input)
            Input.BringToFront()
            _Color_Input = Input.BackColor
            AddHandler Input.Leave, Sub() If IS_Validate AndAlso Is_Empty() Then Mark_Error(True)
            Do_Layout()
        End Sub

        Protected ReadOnly Property Input As Control
            Get
                Return _Input
            End Get
        End Property

        Public Property Caption As String
            Get
                Return Lbl_Caption.Text
            End Get
            Set(ByVal value As String)
                Lbl_Caption.Text = value
            End Set
        End Property

        Public Property Label_Size As Integer
            Get
                Return Lbl_Caption.Width
            End Get
            Set(ByVal value As Integer)
                Lbl_Caption.Width = value
            End Set
        End Property

        Public Property Text_Size As Integer
            Get
                Return _Text_Size
            End Get
            Set(ByVal value As Integer)
                _Text_Size = value
                Do_Layout()
            End Set
        End Property

        Public Property Text_Auto_Size As Noe_Size
            Get
                Return _Text_Auto_Size
            End Get
            Set(ByVal value As Noe_Size)
                _Text_Auto_Size = value
                Do_Layout()
            End Set
        End Property

        ''' <summary>Shows the red "*" of a required value.</summary>
        Public Property Validate_Visible As Boolean
            Get
                Return Lbl_Validate.Visible
            End Get
            Set(ByVal value As Boolean)
                Lbl_Validate.Visible = value
            End Set
        End Property

        Private Sub Do_Layout()
            If _Input Is Nothing Then Exit Sub
            If _Text_Auto_Size = Noe_Size.Custom AndAlso _Text_Size > 0 Then
                _Input.Dock = DockStyle.Right
                _Input.Width = _Text_Size
            Else
                _Input.Dock = DockStyle.Fill
            End If
        End Sub

        ''' <summary>True when the control holds no value; each control says what empty is.</summary>
        Protected Overridable Function Is_Empty() As Boolean
            Return False
        End Function

        ''' <summary>An empty value is marked and focused and gives False.</summary>
        Public Function Check_Validate(Optional ByVal x As Object = Nothing) As Boolean
            If Is_Empty() Then
                Mark_Error(True)
                Focus()
                Return False
            End If
            Mark_Error(False)
            Return True
        End Function

        ''' <summary>Colours the input while its value is missing or wrong.</summary>
        Protected Sub Mark_Error(ByVal IS_Error As Boolean)
            If _Input Is Nothing Then Exit Sub
            _Input.BackColor = If(IS_Error, Color.MistyRose, _Color_Input)
        End Sub

        Public Shadows Function Focus() As Boolean
            If _Input Is Nothing Then Return MyBase.Focus()
            Return _Input.Focus()
        End Function

        ''' <summary>Turns Persian and Arabic digits into 0-9.</summary>
        Public Shared Function Latin_Digits(ByVal Text As String) As String
            If Text Is Nothing Then Return ""
            Dim b As New System.Text.StringBuilder(Text.Length)
            For Each c As Char In Text
                If c >= ChrW(&H6F0) AndAlso c <= ChrW(&H6F9) Then
                    b.Append(ChrW(AscW(c) - &H6F0 + 48))
                ElseIf c >= ChrW(&H660) AndAlso c <= ChrW(&H669) Then
                    b.Append(ChrW(AscW(c) - &H660 + 48))
                Else
                    b.Append(c)
                End If
            Next
            Return b.ToString
        End Function

        ''' <summary>
        ''' A small modal list of check boxes; gives the checked codes joined with ",". Checked at the
        ''' start are the codes of Selected.
        ''' </summary>
        Protected Function Pick_Multi(ByVal Data_Code As List(Of Long), ByVal Data_Name As List(Of String), ByVal Selected As String) As String
            Dim Chosen As New List(Of String)(Split_Codes(Selected))
            Using f As New System.Windows.Forms.Form With {.Text = Caption, .StartPosition = FormStartPosition.CenterParent, .Size = New Size(360, 420), .Font = Me.Font, .MinimizeBox = False, .MaximizeBox = False}
                Dim Lst As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
                Dim Btn_OK As New System.Windows.Forms.Button With {.Text = "تایید", .Dock = DockStyle.Bottom, .Height = 36, .DialogResult = DialogResult.OK}
                For i = 0 To Data_Code.Count - 1
                    Lst.Items.Add(Data_Name(i), Chosen.Contains(CStr(Data_Code(i))))
                Next
                f.Controls.Add(Lst)
                f.Controls.Add(Btn_OK)
                f.AcceptButton = Btn_OK
                If f.ShowDialog(Me) <> DialogResult.OK Then Return Selected
                Dim Result As New List(Of String)
                For Each i As Integer In Lst.CheckedIndices
                    Result.Add(CStr(Data_Code(i)))
                Next
                Return String.Join(",", Result)
            End Using
        End Function

        ''' <summary>The codes of a "1,3,5" list, empty pieces dropped.</summary>
        Public Shared Function Split_Codes(ByVal Codes As String) As String()
            If Codes Is Nothing Then Return New String() {}
            Return Codes.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim).ToArray
        End Function
    End Class

End Namespace
