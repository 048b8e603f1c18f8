' Stand-in for the maker's framework (ERP.Tools.UC_SubChild, UC_SubChild_Multi, UC_List_Multi):
' lookup lists. UC_SubChild chooses one item of the SUB_Child list of kind Child_Type_ID (Value is
' its code), and a typed new name can be added; UC_SubChild_Multi and UC_List_Multi choose several
' (Value is their codes joined with ","). The program does the data work in the event handlers;
' each event's Sender is the control, which carries MVC_Classes and Child_Type_ID.

Namespace ERP.Tools

    Public Class UC_SubChild
        Inherits UC_Object

        Private ReadOnly Pnl As New Panel
        Private WithEvents Cmb As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDown, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.ListItems}
        Private WithEvents Btn_Find As New System.Windows.Forms.Button With {.Dock = DockStyle.Left, .Width = 32, .Text = "..."}
        Private ReadOnly Menu_Item As New ContextMenuStrip
        Private _Value As Double
        Private _Showing As Boolean

        Public Event Z_Get_Data_Name(ByVal Sender As Object, ByVal Code_Data As Double, ByRef Name_Data As String)
        Public Event Z_Get_Data_Code_By_Name(ByVal Sender As Object, ByVal Name_Data As String, ByRef Code_Data As Double)
        Public Event Z_Get_List_Name(ByVal Sender As Object, ByRef List_Name As List(Of String))
        Public Event Z_Max_Code(ByVal Sender As Object, ByRef Code_Data As Double)
        Public Event Z_Save_Data(ByVal Sender As Object, ByVal Code_Data As Double, ByVal Name_Data As String, ByRef IS_OK As Boolean)
        Public Event Z_Delete_Data_By_Code(ByVal Sender As Object, ByVal Code_Data As Double, ByRef IS_OK As Boolean)
        Public Event Z_SMA(ByVal Sender As Object, ByRef Code_Data As Double)

        ''' <summary>The model of the lookup table (the program's Sub_Child).</summary>
        Public Property MVC_Classes As ERP.Public.EMVC
        ''' <summary>The kind of list (the program's Noe_Child).</summary>
        Public Property Child_Type_ID As Integer

        Public Sub New()
            Pnl.Controls.Add(Cmb)
            Pnl.Controls.Add(Btn_Find)
            Set_Input(Pnl)
            Menu_Item.Items.Add("حذف این مورد", Nothing, AddressOf Delete_Item)
            Cmb.ContextMenuStrip = Menu_Item
        End Sub

        ''' <summary>The chosen item's code (0 for none).</summary>
        Public Property Value As Double
            Get
                Return _Value
            End Get
            Set(ByVal value As Double)
                _Value = value
                Show_Name()
                Mark_Error(False)
            End Set
        End Property

        ''' <summary>Another name of Value.</summary>
        Public Property Code As Double
            Get
                Return Value
            End Get
            Set(ByVal value As Double)
                Me.Value = value
            End Set
        End Property

        Protected Overrides Function Is_Empty() As Boolean
            Return _Value = 0
        End Function

        ''' <summary>Fills the list of names again.</summary>
        Public Sub Load_List()
            Dim Names As New List(Of String)
            RaiseEvent Z_Get_List_Name(Me, Names)
            _Showing = True
            Cmb.Items.Clear()
            If Names IsNot Nothing Then Cmb.Items.AddRange(Names.ToArray)
            _Showing = False
            Show_Name()
        End Sub

        Private Sub Show_Name()
            Dim Name_Data As String = ""
            If _Value <> 0 Then RaiseEvent Z_Get_Data_Name(Me, _Value, Name_Data)
            _Showing = True
            Cmb.SelectedIndex = Cmb.Items.IndexOf(Name_Data)
            Cmb.Text = Name_Data
            _Showing = False
        End Sub

        ''' <summary>The Load handlers of the program set Child_Type_ID; the list follows it.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Load_List()
        End Sub

        Private Sub Cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cmb.SelectedIndexChanged
            If _Showing OrElse Cmb.SelectedIndex < 0 Then Exit Sub
            Take_Name(CStr(Cmb.SelectedItem))
        End Sub

        ''' <summary>A typed name not in the list is added after a question.</summary>
        Private Sub Cmb_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Cmb.Leave
            Dim Name_Data As String = Cmb.Text.Trim
            If Name_Data = "" Then
                If _Value <> 0 Then Value = 0
                Exit Sub
            End If
            If Take_Name(Name_Data) Then Exit Sub
            If MessageBox.Show(Name_Data & vbNewLine & "به فهرست " & Caption & " افزوده شود؟", Caption, MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                Show_Name()
                Exit Sub
            End If
            Dim Code_Data As Double = 0, IS_OK As Boolean
            RaiseEvent Z_Max_Code(Me, Code_Data)
            RaiseEvent Z_Save_Data(Me, Code_Data, Name_Data, IS_OK)
            If IS_OK Then _Value = Code_Data
            Load_List()
        End Sub

        ''' <summary>Chooses the item of a name; False when there is none.</summary>
        Private Function Take_Name(ByVal Name_Data As String) As Boolean
            Dim Code_Data As Double = 0
            RaiseEvent Z_Get_Data_Code_By_Name(Me, Name_Data, Code_Data)
            If Code_Data = 0 Then Return False
            If Code_Data <> _Value Then Value = Code_Data
            Return True
        End Function

        Private Sub Delete_Item(ByVal sender As Object, ByVal e As EventArgs)
            If _Value = 0 Then Exit Sub
            If MessageBox.Show(Cmb.Text & vbNewLine & "از فهرست حذف شود؟", Caption, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            Dim IS_OK As Boolean
            RaiseEvent Z_Delete_Data_By_Code(Me, _Value, IS_OK)
            If Not IS_OK Then Exit Sub
            _Value = 0
            Load_List()
        End Sub

        Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Find.Click
            Dim Code_Data As Double = _Value
            RaiseEvent Z_SMA(Me, Code_Data)
            If Code_Data <> 0 Then Value = Code_Data
        End Sub
    End Class

    ''' <summary>
    ''' The base of the multi-choice lists: Value is the chosen codes joined with ",", shown by
    ''' their names; "..." picks them from the list that Get_List gives.
    ''' </summary>
    Public MustInherit Class UC_Multi_Pick
        Inherits UC_Object

        Private ReadOnly Pnl As New Panel
        Private ReadOnly Txt_Names As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
        Private WithEvents Btn_Find As New System.Windows.Forms.Button With {.Dock = DockStyle.Left, .Width = 32, .Text = "..."}
        Private _Value As String = ""

        Public Property MVC_Classes As ERP.Public.EMVC

        Public Sub New()
            Pnl.Controls.Add(Txt_Names)
            Pnl.Controls.Add(Btn_Find)
            Set_Input(Pnl)
        End Sub

        ''' <summary>The chosen codes, e.g. "1,3,5" ("" for none).</summary>
        Public Property Value As String
            Get
                Return _Value
            End Get
            Set(ByVal value As String)
                _Value = String.Join(",", Split_Codes(value))
                Show_Names()
                Mark_Error(False)
            End Set
        End Property

        Protected Overrides Function Is_Empty() As Boolean
            Return _Value = ""
        End Function

        ''' <summary>The items to choose from: codes and names; False when there are none to be had.</summary>
        Protected MustOverride Function Get_List(ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String)) As Boolean

        Private Sub Show_Names()
            Txt_Names.Text = ""
            If _Value = "" Then Exit Sub
            Dim Data_Code As List(Of Long) = Nothing, Data_Name As List(Of String) = Nothing
            If Not Get_List(Data_Code, Data_Name) Then Exit Sub
            Dim Names As New List(Of String)
            For Each c As String In Split_Codes(_Value)
                Dim i As Integer = Data_Code.IndexOf(CLng(Val(c)))
                If i >= 0 Then Names.Add(Data_Name(i))
            Next
            Txt_Names.Text = String.Join(" | ", Names)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Show_Names()
        End Sub

        Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Find.Click
            Dim Data_Code As List(Of Long) = Nothing, Data_Name As List(Of String) = Nothing
            If Not Get_List(Data_Code, Data_Name) Then Exit Sub
            Value = Pick_Multi(Data_Code, Data_Name, _Value)
        End Sub
    End Class

    ''' <summary>Several items of one SUB_Child list; Value is their codes joined with ",".</summary>
    Public Class UC_SubChild_Multi
        Inherits UC_Multi_Pick

        ''' <summary>Every item of the list: codes and names.</summary>
        Public Event Z_Get_Name_List(ByVal Sender As Object, ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String))
        Public Event Z_Max_Code(ByVal Sender As Object, ByRef Code_Data As Double)
        Public Event Z_Save_Data(ByVal Sender As Object, ByVal Code_Data As Double, ByVal Name_Data As String, ByRef IS_OK As Boolean)
        Public Event Z_Delete_Data_By_Code(ByVal Sender As Object, ByVal Code_Data As Double, ByRef IS_OK As Boolean)
        Public Event Z_SMA(ByVal Sender As Object, ByRef Code_Data As Double)

        Public Property Child_Type_ID As Integer

        Protected Overrides Function Get_List(ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String)) As Boolean
            Data_Code = New List(Of Long)
            Data_Name = New List(Of String)
            RaiseEvent Z_Get_Name_List(Me, Data_Code, Data_Name)
            Return True
        End Function
    End Class

    ''' <summary>Several records of MVC_Classes' table, listed through Z_Get_List_Data; Value is their codes joined with ",".</summary>
    Public Class UC_List_Multi
        Inherits UC_Multi_Pick

        ''' <summary>The records to choose from: codes and names (Col_2: the column of the names).</summary>
        Public Event Z_Get_List_Data(ByVal Sender As UC_List_Multi, ByRef IS_OK As Boolean, ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String), ByVal Col_2 As Integer)

        Protected Overrides Function Get_List(ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String)) As Boolean
            Dim IS_OK As Boolean
            Data_Code = New List(Of Long)
            Data_Name = New List(Of String)
            RaiseEvent Z_Get_List_Data(Me, IS_OK, Data_Code, Data_Name, 1)
            Return IS_OK
        End Function
    End Class

End Namespace
