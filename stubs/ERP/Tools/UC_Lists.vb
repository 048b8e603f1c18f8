' Stand-in for the maker's framework (ERP.Tools.UC_Lists): a caption, the code of a record of
' MVC_Classes' table, its name, and a "..." button. The program does the data work in the event
' handlers: the button raises Z_Click (the handler gives back the chosen code), a code shows its
' name through Z_Get_Data_Name, a typed name finds its code through Z_Get_Data_Code_By_Name, and
' Z_Get_List_Name offers the names while typing.

Namespace ERP.Tools

    Public Class UC_Lists
        Inherits UC_Object

        Private ReadOnly Pnl As New Panel
        Private WithEvents Txt_Code As New TextBox With {.Dock = DockStyle.Right, .Width = 60, .RightToLeft = RightToLeft.No}
        Private WithEvents Txt_Name As New TextBox With {.Dock = DockStyle.Fill, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Private WithEvents Btn_Find As New System.Windows.Forms.Button With {.Dock = DockStyle.Left, .Width = 32, .Text = "..."}
        Private _Value As Double
        Private _MVC_Classes As ERP.Public.EMVC
        Private _Names_Loaded As Boolean

        Public Event Z_Click(ByVal Sender As UC_Lists, ByRef xCode As Long)
        Public Event Z_Get_Data_Name(ByVal Sender As Object, ByVal Code_Data As Double, ByRef Name_Data As String)
        Public Event Z_Get_Data_Code_By_Name(ByVal Sender As Object, ByVal Name_Data As String, ByRef Code_Data As Double)
        Public Event Z_Get_List_Name(ByVal Sender As Object, ByRef List_Name As List(Of String))
        Public Event Z_Get_Data_Set(ByVal Sender As Object, ByVal Code_Data As Double, ByRef Dt As DataTable)
        Public Event Z_Get_Max_Code(ByVal Sender As Object, ByRef Code_Data As Double)
        Public Event Z_Delete_Data_By_Code(ByVal Sender As Object, ByVal Code_Data As Double, ByRef IS_OK As Boolean)
        Public Event Z_Get_Data_Code_By_NG(ByVal Sender As Object, ByVal NG_Data As String, ByRef Code_Data As Double, ByRef Code_Data_NG As Double)
        Public Event Z_Save_Data(ByVal Sender As Object, ByVal Code_Data As Double, ByVal Name_Data As String, ByVal Code_GH As Double, ByRef IS_OK As Boolean)

        Public Sub New()
            Pnl.Controls.Add(Txt_Name)
            Pnl.Controls.Add(Btn_Find)
            Pnl.Controls.Add(Txt_Code)
            Set_Input(Pnl)
        End Sub

        ''' <summary>The model of the listed table; setting it shows the name of the current code again.</summary>
        Public Property MVC_Classes As ERP.Public.EMVC
            Get
                Return _MVC_Classes
            End Get
            Set(ByVal value As ERP.Public.EMVC)
                _MVC_Classes = value
                _Names_Loaded = False
                Show_Name()
            End Set
        End Property

        ''' <summary>The chosen code (0 for none).</summary>
        Public Property Value As Double
            Get
                Return _Value
            End Get
            Set(ByVal value As Double)
                _Value = value
                Txt_Code.Text = If(value = 0, "", value.ToString(Globalization.CultureInfo.InvariantCulture))
                Show_Name()
                Mark_Error(False)
            End Set
        End Property

        Protected Overrides Function Is_Empty() As Boolean
            Return _Value = 0
        End Function

        Private Sub Show_Name()
            Dim Name_Data As String = ""
            If _Value <> 0 Then RaiseEvent Z_Get_Data_Name(Me, _Value, Name_Data)
            Txt_Name.Text = Name_Data
        End Sub

        ''' <summary>The Load handlers of the program set the model; the name follows it.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Show_Name()
        End Sub

        Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Find.Click
            Dim xCode As Long = CLng(_Value)
            RaiseEvent Z_Click(Me, xCode)
            If xCode <> 0 Then Value = xCode
        End Sub

        Private Sub Txt_Code_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Code.Leave
            Dim c As Double = Val(Latin_Digits(Txt_Code.Text))
            If c <> _Value Then Value = c
        End Sub

        Private Sub Txt_Name_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Name.Enter
            If _Names_Loaded Then Exit Sub
            Dim Names As New List(Of String)
            RaiseEvent Z_Get_List_Name(Me, Names)
            Txt_Name.AutoCompleteCustomSource.Clear()
            If Names IsNot Nothing Then Txt_Name.AutoCompleteCustomSource.AddRange(Names.ToArray)
            _Names_Loaded = True
        End Sub

        Private Sub Txt_Name_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Name.Leave
            If Not Txt_Name.Modified Then Exit Sub
            Txt_Name.Modified = False
            Dim Name_Data As String = Txt_Name.Text.Trim
            If Name_Data = "" Then
                If _Value <> 0 Then Value = 0
                Exit Sub
            End If
            Dim Code_Data As Double = 0
            RaiseEvent Z_Get_Data_Code_By_Name(Me, Name_Data, Code_Data)
            Value = Code_Data
        End Sub

        Private Sub Box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txt_Code.KeyDown, Txt_Name.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
            ElseIf e.KeyCode = Keys.F2 Then
                Btn_Find.PerformClick()
            End If
        End Sub

        ' The tree window of UC_Tree works through the control's events.
        Friend Function Get_List_Name() As List(Of String)
            Dim Names As New List(Of String)
            RaiseEvent Z_Get_List_Name(Me, Names)
            Return Names
        End Function

        Friend Function Get_Code_By_NG(ByVal NG_Data As String, ByRef Code_Data_NG As Double) As Double
            Dim Code_Data As Double = 0
            RaiseEvent Z_Get_Data_Code_By_NG(Me, NG_Data, Code_Data, Code_Data_NG)
            Return Code_Data
        End Function

        Friend Function Save_Data(ByVal Name_Data As String, ByVal Code_GH As Double) As Double
            Dim Code_Data As Double = 0, IS_OK As Boolean
            RaiseEvent Z_Get_Max_Code(Me, Code_Data)
            RaiseEvent Z_Save_Data(Me, Code_Data, Name_Data, Code_GH, IS_OK)
            Return If(IS_OK, Code_Data, 0)
        End Function
    End Class

End Namespace
