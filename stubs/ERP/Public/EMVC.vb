' Stand-in for the maker's framework (ERP.Public.EMVC): the base of every model. A model names its
' table, key, caption and form, and holds one V_Object per column (see EMVC.V_Object.vb).

Namespace ERP.Public

    Partial Public Class EMVC

        ''' <summary>Menu group of a model; numbers as the program's MVC_Classes.Category (10, 11, 12).</summary>
        Enum Category
            Setting = 10
            ACC = 11
            Clinic = 12
        End Enum

        ''' <summary>Table number (MVC_Classes.Table_Type value) of the model.</summary>
        Public Property Z_Type As Integer
        ''' <summary>Title of the model's form and permission entry.</summary>
        Public Property Z_Caption As String
        ''' <summary>Table (or view) name.</summary>
        Public Property Z_Name_Table As String
        ''' <summary>Primary key column.</summary>
        Public Property Z_Name_PK As String
        ''' <summary>SQL expression that names a row (lists, combos).</summary>
        Public Property Z_Name_Caption As String
        ''' <summary>Class name of the model's form.</summary>
        Public Property Z_Name_Form As String
        ''' <summary>Caption of the key column, when it differs from its V_Object's.</summary>
        Public Property Z_Name_PK_Caption As String
        ''' <summary>Staging table name, if the model has one.</summary>
        Public Property Z_Name_TMP As String
        ''' <summary>Menu group.</summary>
        Public Property Z_Category As Category
        ''' <summary>Rows may be edited.</summary>
        Public Property IS_Editable As Boolean
        ''' <summary>The key is an identity column (the database numbers new rows).</summary>
        Public Property IS_Identity As Boolean
        ''' <summary>The form offers printing.</summary>
        Public Property IS_Print As Boolean
        ''' <summary>The model gets an entry in the users' permission list.</summary>
        Public Property IS_UserList As Boolean = True
        ''' <summary>The form offers sending a text message.</summary>
        Public Property IS_SMS As Boolean
        ''' <summary>The form offers sending an e-mail.</summary>
        Public Property IS_EMail As Boolean
        ''' <summary>The form offers a phone call.</summary>
        Public Property IS_VOIP As Boolean
        ''' <summary>
        ''' Name of the outer row in list queries, used by virtual (subquery) columns. It is the class
        ''' name (each equals its table name, and list queries leave the table unaliased), set here so
        ''' that it holds while the derived classes' field initializers run.
        ''' </summary>
        Public Property Table_TMP As String

        Public Sub New()
            Table_TMP = Me.GetType().Name
        End Sub

        ''' <summary>The model's columns in declaration order, each with its Name set to its property name.</summary>
        Public Function V_Objects() As List(Of V_Object)
            Dim xList As New List(Of V_Object)
            Dim xTypes As New List(Of Type)
            Dim t As Type = Me.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(Object)
                xTypes.Insert(0, t)
                t = t.BaseType
            End While
            For Each t In xTypes
                For Each f In t.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
                    If Not GetType(V_Object).IsAssignableFrom(f.FieldType) Then Continue For
                    Dim v = CType(f.GetValue(Me), V_Object)
                    If v Is Nothing Then Continue For
                    Dim xName = f.Name
                    If xName.StartsWith("_") AndAlso t.GetProperty(xName.Substring(1), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly) IsNot Nothing Then xName = xName.Substring(1)
                    v.Name = xName
                    xList.Add(v)
                Next
            Next
            Return xList
        End Function

        ''' <summary>The stored columns: V_Objects without the virtual (SQL expression) ones.</summary>
        Public Function V_Objects_Stored() As List(Of V_Object)
            Return V_Objects().FindAll(Function(v) Not v.Is_Virtual)
        End Function

        ''' <summary>The column whose Caption (or else DB_Name) is the given text, or Nothing.</summary>
        Public Function Find_V_Object(ByVal Caption_Or_DB_Name As String) As V_Object
            Dim xList = V_Objects()
            Return If(xList.Find(Function(v) v.Caption = Caption_Or_DB_Name), xList.Find(Function(v) String.Equals(v.DB_Name, Caption_Or_DB_Name, StringComparison.OrdinalIgnoreCase)))
        End Function

        ''' <summary>The key column (DB_Name = Z_Name_PK), or Nothing.</summary>
        Public Function V_Object_PK() As V_Object
            Return V_Objects().Find(Function(v) String.Equals(v.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Fills a search-field combo (a ComboBox or ToolStripComboBox) with the captions of the
        ''' searchable columns and selects SelectedIndex (kept within range). The third argument is unused.
        ''' </summary>
        Public Sub Fill_Find(ByVal cmb As Object, ByVal SelectedIndex As Integer, ByVal x As Object)
            If cmb.Items.Count > 0 Then Exit Sub ' a filled list keeps the field the user chose
            For Each v In V_Objects()
                If v.SqlType <> SqlDbType.VarBinary Then cmb.Items.Add(v.Caption)
            Next
            If cmb.Items.Count > 0 Then cmb.SelectedIndex = Math.Min(Math.Max(SelectedIndex, 0), cmb.Items.Count - 1)
        End Sub

        ''' <summary>
        ''' Condition on the column captioned FieldText, e.g. " AND Name_Bank LIKE @STID ", and its
        ''' parameter type in SqlType (text for LIKE, which compares non-text columns as text).
        ''' Returns "" when no column has that caption.
        ''' </summary>
        Public Function Find_SQL(ByVal FieldText As String, ByRef SqlType As SqlDbType, ByVal Op As String, ByVal Conj As String, ByVal ParamName As String) As String
            Dim v = V_Objects().Find(Function(o) o.Caption = FieldText)
            If v Is Nothing Then Return ""
            Dim xOp = If(Op, "").Trim()
            If xOp = "" Then xOp = "="
            Dim xConj = If(Conj, "").Trim()
            If xConj = "" Then xConj = "AND"
            Dim xField = v.DB_Name
            If xOp.ToUpperInvariant() = "LIKE" Then
                SqlType = SqlDbType.NVarChar
                xField = $"CAST({xField} AS VARCHAR(4000))"
            Else
                SqlType = v.SqlType
            End If
            Return $" {xConj} {xField} {xOp} {ParamName} "
        End Function

        ''' <summary>CREATE TABLE statement (T-SQL) for the stored columns.</summary>
        Public Function Create_Table() As String
            Dim sb As New Text.StringBuilder
            sb.AppendLine($"CREATE TABLE {Z_Name_Table} (")
            For Each v In V_Objects_Stored()
                Dim xIdentity = If(IS_Identity AndAlso v.DB_Name = Z_Name_PK, " IDENTITY(1,1)", "")
                sb.AppendLine($"    {v.DB_Name} {v.SQL_Type_Name()}{xIdentity} {If(v.Is_Require OrElse v.DB_Name = Z_Name_PK, "NOT NULL", "NULL")},")
            Next
            sb.AppendLine($"    CONSTRAINT PK_{Z_Name_Table} PRIMARY KEY ({Z_Name_PK})")
            sb.Append(")")
            Return sb.ToString()
        End Function

        ''' <summary>INSERT and UPDATE statements with one @parameter per stored column.</summary>
        Public Function Create_Save_Params() As String
            Dim xCols = V_Objects_Stored()
            Dim xIns = xCols.FindAll(Function(v) Not (IS_Identity AndAlso v.DB_Name = Z_Name_PK))
            Dim xUpd = xCols.FindAll(Function(v) v.DB_Name <> Z_Name_PK)
            Return $"INSERT INTO {Z_Name_Table} ({String.Join(", ", xIns.Select(Function(v) v.DB_Name))}) VALUES ({String.Join(", ", xIns.Select(Function(v) "@" & v.DB_Name))})" & vbCrLf &
                   $"UPDATE {Z_Name_Table} SET {String.Join(", ", xUpd.Select(Function(v) v.DB_Name_Param(Nothing, " = ")))} WHERE {Z_Name_PK} = @{Z_Name_PK}"
        End Function

        ''' <summary>Form code that copies the form's fields into the model before saving.</summary>
        Public Function Create_Save_Params_ERP() As String
            Return "With xCls" & vbCrLf & String.Join(vbCrLf, V_Objects_Stored().Select(Function(v) $"    .{v.Name}.Value = {v.Name}.Value")) & vbCrLf & "End With"
        End Function

        ''' <summary>Form code that shows a loaded model's values in the form's fields.</summary>
        Public Function Create_Load_Params() As String
            Return String.Join(vbCrLf, V_Objects().Select(Function(v) $"{v.Name}.Value = xCls_Object.{v.Name}.Value_NotNull"))
        End Function

    End Class

End Namespace
