Imports Clinic.Z_Models
Imports ERP.Public
Imports V = ERP.Public.EMVC.V_Object

' The model library (Mdl_Public.Load_Class, C_Reservation's SQL) and the framework pieces it rests on.
Public Class ModelTests
    <Fact>
    Public Sub Load_Class_Returns_The_Model_Of_Each_Table_Type()
        ' Names of Table_Type members for which Load_Class must return Nothing; every other member
        ' must map to a model object, so a new enum member needs either its own model class or an
        ' entry here.
        Dim xNo_Case = {"xNot", "S_Notification", "S_Picture", "C_Customer_Notes", "C_Interview", "ACC_Discount", "ACC_GetCash", "ACC_PaymentCash", "ACC_Checkout", "SMS_List_Send"}
        ' Walks every value of the enum, so the mapping is checked for all table types, not a
        ' chosen few.
        For Each t As MVC_Classes.Table_Type In [Enum].GetValues(GetType(MVC_Classes.Table_Type))
            Dim x = Mdl_Public.Load_Class(t)
            If xNo_Case.Contains(t.ToString()) Then
                Assert.Null(x)
            Else
                ' The class name must equal the enum name apart from letter case, the model's
                ' Z_Type must equal the enum's numeric value, and Z_Category must lie from 10 to
                ' 12 inclusive.
                Assert.Equal(t.ToString().ToUpper(), x.GetType().Name.ToUpper())
                Assert.Equal(CInt(t), x.Z_Type)
                Assert.InRange(CInt(x.Z_Category), 10, 12)
            End If
        Next
    End Sub

    <Fact>
    Public Sub Value_NotNull_Gives_A_Default_By_Type()
        ' A V whose Value was never set gives a default chosen by its DataType: zero of the
        ' matching numeric type, False, an empty string for PersianDate, and some Date for Dat.
        Assert.Equal(0, New V("a", "a", V.DataType.V_Int).Value_NotNull)
        Assert.Equal(0L, New V("a", "a", V.DataType.D_Int).Value_NotNull)
        Assert.Equal(0D, New V("a", "a", V.DataType.D_Money).Value_NotNull)
        Assert.Equal(False, New V("a", "a", V.DataType.Bol).Value_NotNull)
        Assert.Equal("", New V("a", "a", V.DataType.PersianDate).Value_NotNull)
        Assert.IsType(Of Date)(New V("a", "a", V.DataType.Dat).Value_NotNull)
        ' With no DataType argument the default is the empty string.
        Assert.Equal("", New V("a", "a").Value_NotNull)
        ' A link holds a key, whatever type the model writes for it.
        Assert.Equal(0, New V("a", "a", True, 110, V.List_View_Type.Hide, False, V.DataType.String_) With {.Value = DBNull.Value}.Value_NotNull)
        ' A value that is already set comes back unchanged even when it does not fit the declared
        ' type, so "x" on an Int field stays "x".
        Assert.Equal("x", New V("a", "a", V.DataType.Int) With {.Value = "x"}.Value_NotNull)
    End Sub

    <Fact>
    Public Sub EncryptStr_Gives_The_Text_Back_Only_With_Its_Key()
        ' Mixed Persian and Latin text must survive the round trip, and the cipher text must not
        ' contain the plain word.
        Dim xEnc = Public_Main.PM_EncryptStr("رمز pass 123", "SMS_ECN$#X")
        Assert.DoesNotContain("pass", xEnc)
        Assert.Equal("رمز pass 123", Public_Main.PM_DecryptStr(xEnc, "SMS_ECN$#X"))
        ' A wrong key, or input that was never encrypted, gives an empty string instead of an
        ' exception.
        Assert.Equal("", Public_Main.PM_DecryptStr(xEnc, "SMS_ECN$#Y"))
        Assert.Equal("", Public_Main.PM_DecryptStr("not encrypted", "SMS_ECN$#X"))
    End Sub

    <Fact>
    Public Sub Zip_And_Serialize_Round_Trip_A_DataTable()
        ' The Integer, Decimal and Long columns and the DBNull cell check that column types and
        ' nulls survive serialising and zipping.
        Dim DT As New DataTable("ACC_ForPay")
        DT.Columns.Add("ID_Sanad", GetType(Integer)) : DT.Columns.Add("Price", GetType(Decimal)) : DT.Columns.Add("RRN", GetType(Long))
        DT.Rows.Add(42, 1500.5D, DBNull.Value) : DT.Rows.Add(43, 0D, 123456789012L)
        Dim xData = Public_Main.Zip(Public_Main.SerializeObject(DT), "CC", "k1")
        Dim xBack = Public_Main.DeserializeObject(Of DataTable)(Public_Main.UnZip(xData, "k1"))
        Assert.Equal(GetType(Long), xBack.Columns("RRN").DataType)
        ' Cells are flattened row by row: 42, 1500.5, DBNull, then 43, 0, 123456789012.
        Assert.Equal({42, 1500.5D, DBNull.Value, 43, 0D, 123456789012L}, xBack.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray))
        ' Unzipping with a key other than the one used to zip gives Nothing.
        Assert.Null(Public_Main.UnZip(xData, "k2"))
    End Sub

    <Fact>
    Public Sub Reservation_SQL_Names_The_Parameters_Set_Param_Adds()
        Dim x As New C_Reservation
        Dim xCheck As New ERP.Data.Data_ParametrCollection
        ' Set_Param adds a parameter, named after the field, to the collection it is given; these
        ' sets are what the code fills before running each SQL.
        x.Code_Reservation.Set_Param(xCheck, 5, False) : x.Code_Consultant.Set_Param(xCheck, 7, False) : x.Start_Time.Set_Param(xCheck, Now, False)
        Dim xRND As New ERP.Data.Data_ParametrCollection
        x.PaymentRND.Set_Param(xRND, 1, False) : x.Code_Reservation.Set_Param(xRND, 5, False)
        x.PaymentOnline.Set_Param(xRND, 100, False) : x.Code_Online.Set_Param(xRND, 99, False)
        For Each c In {(x.Check_Reserve_Time(), xCheck), (x.SQL_Update_RND(), xRND)}
            ' Collects every @name token in the SQL, with duplicates removed and sorted, so the
            ' set of names must match the added parameters exactly; an unused parameter or an
            ' unset one fails the test.
            Dim xUsed = Text.RegularExpressions.Regex.Matches(c.Item1, "@\w+").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value).Distinct().OrderBy(Function(s) s)
            Assert.Equal(xUsed, c.Item2.Select(Function(p) p.Name).OrderBy(Function(s) s))
        Next
    End Sub
End Class
