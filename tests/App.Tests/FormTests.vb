Imports System.Reflection
Imports Clinic
Imports Clinic.Z_Models

' The program's edit forms, shown and filled as a user would, against the real database
' (001_Clinic/db/start-db.sh). WinForms dialogs on several threads at once are not safe.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormTests
    ' This class's consultant, and a mobile no other run has used.
    Const C As Long = 9401
    ''' <summary>
    ''' Ticks \ 10000000 is whole seconds, and Mod keeps eight of its digits. That gives an
    ''' 11-character number, e.g. "09312345678", that changes between runs made at least a second
    ''' apart.
    ''' </summary>
    Shared ReadOnly Mobile As String = "093" & (Now.Ticks \ 10000000 Mod 100000000).ToString("00000000")

    ' Per form: the values of a new record, an edit, and values the save must refuse ("Control=value;...").
    Shared ReadOnly Cases As New Dictionary(Of String, String()) From {
        {"ACC_Bank", {"SN_Bank=1001;Name_Bank=Melli", "Name_Bank=Mellat", "SN_Bank="}},
        {"ACC_Cashier", {"Name_Cashier=Ali;Fame_Cashier=Ahmadi", "Fame_Cashier=Akbari", "Fame_Cashier="}},
        {"ACC_DepositBank", {"Price_Cash=5000;FishNum=77;Code_Bank=1", "FishNum=78", "FishNum="}},
        {"ACC_POS", {"Name_POS=Pos1;IP_POS=10.0.0.1;Code_Bank=1", "Name_POS=Pos2", "Code_Bank=0"}},
        {"C_Consultant", {"LastName=Rezaei;Mobile=09121111111", "LastName=Razavi", "Mobile="}},
        {"C_Customer", {"LastName=Karimi;Mobile=" & Mobile & ";Code_SL_Type=1;BrithYear=1370", "LastName=Kamali", "LastName="}},
        {"C_Meeting", {"ShortDescription=Talk;Code_SL_Meeting=1;Location_ADD=Room 2", "Code_SL_Meeting=2;Location_ADD=Room 3", "ShortDescription="}},
        {"C_Notes", {"", "Description=Called", "Description="}},
        {"C_Waiting_List", {"Code_Consultant=" & C & ";LastName=Nazari", "LastName=Nemati", "Code_Consultant=0"}},
        {"S_Setting", {"SMS_User=u1;SMS_LineNumber=3000", "SMS_User=u2", "IS_SMS_Reserve=1;SMS_Reservation="}}}

    ''' <summary>
    ''' Runs once before this class's first test. It removes the waiting-list rows for consultant C
    ''' first, then C itself, then inserts C again. Reruns therefore start from one fresh consultant
    ''' that the C_Waiting_List case can point to.
    ''' </summary>
    Shared Sub New()
        Dim xPA As New ERP.Data.Data_ParametrCollection
        xPA.Add("@C", SqlDbType.Int, C)
        Data_Find_Data_PR("DELETE FROM C_Waiting_List WHERE Code_Consultant = @C; DELETE FROM C_Consultant WHERE Code_Consultant = @C", xPA)
        Data_Find_Data_PR("INSERT INTO C_Consultant (Code_Consultant, LastName) VALUES (@C, 'Test')", xPA)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance per test, so every test starts with user 1 and freshly loaded
    ''' settings (Setting_Branch, MeDate).
    ''' </summary>
    Public Sub New()
        E_Users.Code_User = 1
        Setting_First_Load()
    End Sub

    ''' <summary>
    ''' Key 0 opens an empty form for a new record. Two forms need extra constructor arguments; the
    ''' rest are made by reflection as "Clinic.Form_&lt;Name&gt;" from the App assembly. The
    ''' consultant form gets a 4x4 bitmap so its save has a picture, which the theory checks
    ''' afterwards.
    ''' </summary>
    Private Shared Function Open(Name As String, Optional Key As Double = 0) As Form_Save
        Select Case Name
            Case "C_Meeting" : Return New Form_C_Meeting(Key, 1, Now)
            Case "C_Notes" : Return New Form_C_Notes("Call back", Key, True, 1, Now)
        End Select
        Dim f As Form_Save = Activator.CreateInstance(Type.GetType("Clinic.Form_" & Name & ", App"), Key)
        If Name = "C_Consultant" Then CType(f, Form_C_Consultant).Picture_Cate.Value = New Drawing.Bitmap(4, 4)
        Return f
    End Function

    ''' <summary>
    ''' Controls are found by name at any depth, and the first match gets the text after "=" through
    ''' late binding. An unknown name throws; Drive catches that. An empty value such as "SN_Bank="
    ''' clears the field.
    ''' </summary>
    Private Shared Sub Fill(f As Control, Spec As String)
        For Each p In Spec.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim c As Object = f.Controls.Find(p.Split("="c)(0), True)(0)
            c.Value = p.Split("="c)(1)
        Next
    End Sub

    ' Show opens a form modally; a timer fills Spec ("Control=value;...") and presses Save, then
    ' closes the form if it is still open. Another timer closes a message box unanswered (a timer
    ' does not tick while its own Tick runs).
    Private Shared Sub Drive(Show As Action, Optional Spec As String = Nothing)
        ' Done lets Spec be applied once only. If the form is still open on a later tick (the save
        ' refused it), that tick closes it, and ShowDialog then returns Cancel.
        Dim Done As Boolean, Busy As Boolean, Err As Exception = Nothing
        Using t As New Timer With {.Interval = 100}, t2 As New Timer With {.Interval = 100}
            AddHandler t2.Tick, Sub()
                                    ' Takes every form on this thread that is not an edit form. It
                                    ' is copied to a list first because closing changes OpenForms.
                                    For Each m In Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) Not x.InvokeRequired AndAlso Not TypeOf x Is Form_Save).ToList
                                        m.Close()
                                    Next
                                End Sub
            AddHandler t.Tick, Sub()
                                   ' The last edit form opened on this thread is the one Show just
                                   ' opened.
                                   Dim f = Application.OpenForms.OfType(Of Form_Save).LastOrDefault(Function(x) Not x.InvokeRequired)
                                   If Busy OrElse f Is Nothing Then Exit Sub
                                   ' With Spec Nothing the form is only loaded and closed, so a
                                   ' test can read what it showed.
                                   If Done OrElse Spec Is Nothing Then f.Close() : Exit Sub
                                   Busy = True : Done = True
                                   Try
                                       Fill(f, Spec)
                                       f.CmdSave.PerformClick()
                                   Catch ex As Exception
                                       ' Closing the form ends ShowDialog. The exception is then
                                       ' rethrown below with Spec as its message.
                                       Err = ex : f.Close()
                                   End Try
                                   Busy = False
                               End Sub
            t.Start() : t2.Start()
            ' These are WinForms timers, so they tick inside the modal loop that Show runs on this
            ' thread.
            Show()
        End Using
        If Err IsNot Nothing Then Throw New Exception(Spec, Err)
    End Sub

    ' The model holds the last value each spec gives each of its fields.
    Private Shared Sub Check(m As Object, ParamArray Specs() As String)
        ' Later specs overwrite earlier ones. With Spec(0) "Name_Bank=Melli" and Spec(1)
        ' "Name_Bank=Mellat", Mellat is expected and SN_Bank stays 1001. Names that are not
        ' properties of the model are skipped.
        Dim d As New Dictionary(Of String, String)
        For Each p In String.Join(";", Specs).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
            d(p.Split("="c)(0)) = p.Split("="c)(1)
        Next
        For Each k In d.Keys.Where(Function(x) m.GetType.GetProperty(x) IsNot Nothing)
            Dim v As Object = CallByName(m, k, CallType.Get).Value
            ' Numeric texts are compared with Val, so a stored 1.0 matches "1". Other values are
            ' compared as strings.
            Assert.True(If(IsNumeric(d(k)), Val(v) = Val(d(k)), CStr(v) = d(k)), k & " = " & CStr(v))
        Next
    End Sub

    ' New record, then the stored one loaded and edited, then loaded again with values its Z_Save refuses.
    <Theory>
    <InlineData("ACC_Bank")> <InlineData("ACC_Cashier")> <InlineData("ACC_DepositBank")> <InlineData("ACC_POS")>
    <InlineData("C_Consultant")> <InlineData("C_Customer")> <InlineData("C_Meeting")> <InlineData("C_Notes")>
    <InlineData("C_Waiting_List")> <InlineData("S_Setting")>
    Public Sub Form_Saves_A_New_Record_Keeps_Key_And_Date_On_Edit_And_Refuses_What_It_Validates(Name As String)
        Dim Spec = Cases(Name), R As New List(Of DialogResult), Key As Double
        ' The form is opened only to read the type of its private xCls_Object field. An empty
        ' model of that type is then made to load records into.
        Dim m As Object = Activator.CreateInstance(Open(Name).GetType.GetField("xCls_Object", BindingFlags.NonPublic Or BindingFlags.Instance).FieldType)
        Drive(Sub() R.Add(Open(Name).ShowDialog()), Spec(0))
        ' Data_Max - 1 is the record just saved, since tests run one at a time.
        Key = Data_Max(m) - 1
        Assert.True(Data_Get(m, Key), Name & " " & Last_Error)
        Dim Created As Object = m.Date_Create.Value
        ' i = 1 edits the stored record and should save (Yes). i = 2 uses values Z_Save refuses,
        ' so the form stays open until Drive closes it (Cancel).
        For i = 1 To 2
            Drive(Sub() R.Add(Open(Name, Key).ShowDialog()), Spec(i))
        Next
        Assert.Equal("Yes Yes Cancel", String.Join(" ", R))
        Assert.True(Data_Get(m, Key))
        ' Only the new and edit values may be stored; the refused ones must not be.
        Check(m, Spec(0), Spec(1))
        Assert.Equal(Created, m.Date_Create.Value)
        If Name = "C_Consultant" Then Assert.NotNull(Data_Load_Picture(m.Code_Picture.Value_NotNull))
        ' The save itself sets Status to 1 and the date to MeDate.
        If Name = "C_Waiting_List" Then Check(m, "Status=1;Date_Waiting_List=" & MeDate)
    End Sub

    <Fact>
    Public Sub Customer_Whose_Mobile_Another_File_Has_Is_Not_Saved_Unless_Confirmed()
        ' Substring(4) drops "093" and one digit, e.g. "09312345678" becomes "09402345678". That
        ' gives a per-run mobile distinct from the C_Customer case's one.
        Dim R As New List(Of DialogResult), xMobile = "0940" & Mobile.Substring(4)
        ' The second save meets the first customer's mobile. Its question is closed unanswered, so
        ' nothing is saved and the form ends with Cancel.
        For n = 1 To 2
            Drive(Sub() R.Add(Open("C_Customer").ShowDialog()), "LastName=Karimi;Code_SL_Type=1;Mobile=" & xMobile)
        Next
        Assert.Equal("Yes Cancel", String.Join(" ", R))
        Assert.Single(Data_List_Name(New C_Customer, New C_Customer().Mobile, xMobile))
    End Sub

    <Fact>
    Public Sub Setting_Stores_The_SMS_Password_Encrypted_And_Shows_It_Decrypted()
        Dim m As New S_Setting_Branch
        ' The stored value must differ from the typed one yet not be empty. Reopening by key with
        ' no Spec only loads the form. Close on a modal form does not dispose it, so its control
        ' can still be read afterwards.
        Drive(Sub() Call New Form_S_Setting().ShowDialog(), "SMS_Pass=secret")
        Assert.True(Data_Get(m, Data_Max(m) - 1))
        Assert.DoesNotContain("secret", m.SMS_Pass.Value_NotNull)
        Assert.NotEmpty(m.SMS_Pass.Value_NotNull)
        Dim f As New Form_S_Setting(m.Code_S_Setting_Branch.Value)
        Drive(Sub() f.ShowDialog())
        Assert.Equal("secret", f.SMS_Pass.Value)
    End Sub

    <Fact>
    Public Sub Status_Dialog_Gives_Its_Choice_Only_With_A_Description()
        Dim OK As Boolean, St As Integer = 1, Desc As String = ""
        ' There is no ShowDialog here. The timers can reach the form only while its constructor
        ' runs, and OK, St and Desc come back through its arguments. An empty Spec presses Save
        ' with no description, which leaves OK False.
        Drive(Sub() Call New Form_C_Status("x", OK, St, Desc).Dispose(), "")
        Assert.False(OK)
        Drive(Sub() Call New Form_C_Status("x", OK, St, Desc).Dispose(), "Status=0;StatusDescription=Ill")
        Assert.Equal({"True", "0", "Ill"}, {CStr(OK), CStr(St), Desc})
    End Sub

    <Fact>
    Public Sub Lookup_Handlers_Name_Find_And_List_Rows_And_Add_And_Delete_SubChild_Rows()
        Dim b As New UC_Branch, s As New UC_SubChild With {.Child_Type_ID = MVC_Classes.Noe_Child.SL_Return}
        ' x is unique per run, so the sub-child name cannot clash with rows left by earlier runs.
        Dim Code As Double, Found As Double, OK As Boolean, Name As String = Nothing, Names As New List(Of String), x = "R" & Mobile
        UC_Evet_Get_Data_Name(b, 1, Name) : UC_Evet_Get_Data_Code_By_Name(b, Name, Found) : UC_Evet_Get_List_Name(b, Names)
        Assert.Equal(1.0, Found) : Assert.Contains(Name, Names)
        UC_SubChild_Z_Max_Code(s, Code) : UC_SubChild_Z_Save_Data(s, Code, x, OK) : UC_SubChild_Z_Get_Data_Name(s, Code, Name)
        UC_Evet_Get_Data_Code_By_Name(s, x, Found) : UC_Evet_Get_List_Name(s, Names)
        Assert.Equal({"True", x, CStr(Code)}, {CStr(OK), Name, CStr(Found)}) : Assert.Contains(x, Names)
        ' Found is reset to 0 first, so a lookup that leaves it untouched still shows the deleted
        ' name was not found.
        UC_SubChild_Z_Delete_Data_By_Code(s, Code, OK) : Found = 0 : UC_Evet_Get_Data_Code_By_Name(s, x, Found)
        Assert.Equal(0.0, Found)
    End Sub

    ' The vouchers' total credit on the dashboard's Vouchers tab, opened as the main window's menu does.
    Private Shared Function Dashboard_Bes() As Decimal
        ' The dashboard opens a viewer window. The last one open is read and then disposed.
        ' Compute sums the Bes column of the Vouchers grid's table.
        Load_Dashboard(Nothing)
        Using f = Application.OpenForms.OfType(Of ERP.Tools.frm_D_Viewer).Last
            Dim Page = CType(f.Controls(0), TabControl).TabPages.Cast(Of TabPage).Single(Function(x) x.Text = "Vouchers")
            Return CType(CType(Page.Controls(0), DataGridView).DataSource, DataTable).Compute("SUM(Bes)", "")
        End Using
    End Function

    <Fact>
    Public Sub Dashboard_Vouchers_Follow_A_Deposit_Saved_Through_Its_Form()
        Dim Before = Dashboard_Bes()
        Drive(Sub() Open("ACC_DepositBank").ShowDialog(), Cases("ACC_DepositBank")(0))
        ' The deposit case pays 5000 in cash, so the total credit must grow by exactly that.
        Assert.Equal(Before + 5000D, Dashboard_Bes())
    End Sub

    <Fact>
    Public Sub Setting_First_Load_Takes_The_Settings_Of_The_Users_Branch()
        ' An empty Setting_Branch forces Setting_First_Load to load the branch again, rather than
        ' keep the one this test class's constructor loaded.
        Setting_Branch = New S_Setting_Branch
        Setting_First_Load()
        Assert.Equal(1, CInt(Setting_Branch.Code_Branch.Value))
        ' MeDate is expected as text: a four-digit year starting with 14, then month and day.
        Assert.Matches("^14\d\d/[01]\d/[0-3]\d$", MeDate)
    End Sub
End Class
