' Stand-in for the maker's framework (ERP.Tools.UC_Date and UC_Date_Time): a caption and a Persian
' (solar hijri) date typed as yyyy/MM/dd, converted with System.Globalization.PersianCalendar.
' Value is the Persian text, Miladi_Value the same day as a Date. UC_Date_Time adds a time (HH:mm);
' its Value is "yyyy/MM/dd-HH:mm" and Date_Value the date part.

Imports System.Globalization

Namespace ERP.Tools

    Public Class UC_Date
        Inherits UC_Object

        Protected Shared ReadOnly PC As New PersianCalendar
        Protected WithEvents Txt_Date As New TextBox With {.RightToLeft = RightToLeft.No, .MaxLength = 10}

        Public Sub New()
            Set_Input(Txt_Date)
        End Sub

        ''' <summary>The Persian date as yyyy/MM/dd (as typed when it is no date).</summary>
        Public Overridable Property Value As String
            Get
                Return Date_Value
            End Get
            Set(ByVal value As String)
                Txt_Date.Text = Format_Persian(value)
            End Set
        End Property

        ''' <summary>The date part as yyyy/MM/dd.</summary>
        Public ReadOnly Property Date_Value As String
            Get
                Return Format_Persian(Txt_Date.Text)
            End Get
        End Property

        ''' <summary>The value as a Date; Date.MinValue (Nothing) while it is no date. An unconvertible Date empties it.</summary>
        Public Overridable Property Miladi_Value As Date
            Get
                Dim d As Date
                If Not Try_Parse(Txt_Date.Text, d) Then Return Nothing
                Return d
            End Get
            Set(ByVal value As Date)
                Txt_Date.Text = To_Persian(value)
            End Set
        End Property

        ''' <summary>Sets today, moved by the given days and months.</summary>
        Public Overridable Sub Reset_Date(ByVal Add_Day As Integer, ByVal Add_Month As Integer)
            Miladi_Value = Today.AddMonths(Add_Month).AddDays(Add_Day)
        End Sub

        Protected Overrides Function Is_Empty() As Boolean
            Dim d As Date
            Return Not Try_Parse(Txt_Date.Text, d)
        End Function

        ''' <summary>yyyy/MM/dd of a Date, "" for one the Persian calendar does not hold.</summary>
        Public Shared Function To_Persian(ByVal d As Date) As String
            If d < PC.MinSupportedDateTime OrElse d > PC.MaxSupportedDateTime OrElse d.Year < 1000 Then Return ""
            Return String.Format("{0:0000}/{1:00}/{2:00}", PC.GetYear(d), PC.GetMonth(d), PC.GetDayOfMonth(d))
        End Function

        ''' <summary>The Date of a Persian yyyy/M/d text (Persian digits allowed).</summary>
        Public Shared Function Try_Parse(ByVal Text As String, ByRef Result As Date) As Boolean
            Dim p() As String = Latin_Digits(Text).Trim.Split("/"c)
            Dim y, m, d As Integer
            If p.Length <> 3 OrElse Not Integer.TryParse(p(0), y) OrElse Not Integer.TryParse(p(1), m) OrElse Not Integer.TryParse(p(2), d) Then Return False
            If y < 1000 OrElse y > 9000 OrElse m < 1 OrElse m > 12 OrElse d < 1 OrElse d > PC.GetDaysInMonth(y, m) Then Return False
            Result = PC.ToDateTime(y, m, d, 0, 0, 0, 0)
            Return True
        End Function

        ''' <summary>A Persian date text brought to yyyy/MM/dd; other text stays as it is.</summary>
        Public Shared Function Format_Persian(ByVal Text As String) As String
            Dim d As Date
            If Try_Parse(Text, d) Then Return To_Persian(d)
            Return If(Text, "").Trim
        End Function

        Private Sub Txt_Date_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Date.Leave
            Txt_Date.Text = Format_Persian(Txt_Date.Text)
            If Txt_Date.Text <> "" Then Mark_Error(Is_Empty())
        End Sub

        Private Sub Txt_Date_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Date.TextChanged
            Mark_Error(False)
        End Sub
    End Class

    Public Class UC_Date_Time
        Inherits UC_Date

        Private ReadOnly Txt_Time As New TextBox With {.RightToLeft = RightToLeft.No, .MaxLength = 5, .Width = 70, .Dock = DockStyle.Left}

        Public Sub New()
            Controls.Add(Txt_Time)
            Txt_Date.BringToFront()
            AddHandler Txt_Time.TextChanged, Sub() Mark_Error(False)
        End Sub

        ''' <summary>"yyyy/MM/dd-HH:mm".</summary>
        Public Overrides Property Value As String
            Get
                Return Date_Value & "-" & Time_Text()
            End Get
            Set(ByVal value As String)
                Dim p() As String = If(value, "").Split("-"c)
                MyBase.Value = p(0)
                Txt_Time.Text = If(p.Length > 1, p(1), "")
                Txt_Time.Text = Time_Text()
            End Set
        End Property

        Public Overrides Property Miladi_Value As Date
            Get
                Dim d As Date = MyBase.Miladi_Value
                If d = Nothing Then Return Nothing
                Dim t As TimeSpan
                If Try_Time(Txt_Time.Text, t) Then d = d.Add(t)
                Return d
            End Get
            Set(ByVal value As Date)
                MyBase.Miladi_Value = value
                Txt_Time.Text = If(Txt_Date.Text = "", "", value.ToString("HH:mm", CultureInfo.InvariantCulture))
            End Set
        End Property

        ''' <summary>Sets now (to the minute), moved by the given days and months.</summary>
        Public Overrides Sub Reset_Date(ByVal Add_Day As Integer, ByVal Add_Month As Integer)
            Dim n As Date = Now
            Miladi_Value = New Date(n.Year, n.Month, n.Day, n.Hour, n.Minute, 0).AddMonths(Add_Month).AddDays(Add_Day)
        End Sub

        Protected Overrides Function Is_Empty() As Boolean
            Dim t As TimeSpan
            Return MyBase.Is_Empty() OrElse Not Try_Time(Txt_Time.Text, t)
        End Function

        ''' <summary>The time as HH:mm, or as typed when it is no time.</summary>
        Private Function Time_Text() As String
            Dim t As TimeSpan
            If Try_Time(Txt_Time.Text, t) Then Return String.Format("{0:00}:{1:00}", t.Hours, t.Minutes)
            Return Txt_Time.Text.Trim
        End Function

        Private Shared Function Try_Time(ByVal Text As String, ByRef Result As TimeSpan) As Boolean
            Dim p() As String = Latin_Digits(Text).Trim.Split(":"c)
            Dim h, m As Integer
            If p.Length <> 2 OrElse Not Integer.TryParse(p(0), h) OrElse Not Integer.TryParse(p(1), m) Then Return False
            If h < 0 OrElse h > 23 OrElse m < 0 OrElse m > 59 Then Return False
            Result = New TimeSpan(h, m, 0)
            Return True
        End Function
    End Class

End Namespace
