' Stand-in for the maker's framework (ERP.Public.EMVC.V_Object): one column of a model, with its
' database name (or SQL expression, for a virtual column), caption, type, list role and value.

Namespace ERP.Public

    Partial Public Class EMVC

        Public Class V_Object

            ''' <summary>
            ''' Column type. The models spell each type several ways; every spelling of one meaning
            ''' has the same value. SqlType gives the database type of each.
            ''' </summary>
            Enum DataType
                ' text
                [String] = 0
                Str = [String] : String_ = [String] : _String = [String] : Varchar = [String] : V_Varchar = [String]
                NVarChar = [String] : D_NVarchar = [String] : V_String = [String] : Z_Nvarchar = [String]
                ' fixed-length text
                [Char] = 1
                V_Char = [Char]
                ' mobile / phone number
                Mobile = 2
                Mobile_Number = Mobile : D_Mobile = Mobile : Z_Phon = Mobile : PhoneNumber = Mobile : FormatPhone = Mobile
                ' digits kept as text (national code, line number)
                NumberString = 3
                Number = NumberString : Code_Count = NumberString
                ' int
                Int = 4
                _Int = Int : Z_Int = Int : V_Int = Int : Integer_ = Int : [Integer] = Int : V_Integar = Int : CodeDefault = Int
                V_Identity = Int : NumberInt = Int : Z_Int_null_able = Int : Combo_Box = Int : _ComboBox = Int
                ' bigint (also the whole numbers written as numeric)
                BigInt = 5
                D_Int = BigInt : Int64 = BigInt : D_Numeric = BigInt : V_Decimal = BigInt
                ' smallint
                Int16 = 6
                Name_Year = Int16
                ' tinyint
                [Byte] = 7
                V_Byte = [Byte] : V_TinyINT = [Byte] : Z_TinyInt = [Byte] : Enum_ = [Byte] : Gender = [Byte] : CharOneCapture = [Byte]
                ' bit
                Bit = 8
                Bol = Bit : Bool = Bit : _Bit = Bit : D_Bit = Bit : V_Bit = Bit : Z_bit = Bit : _CheckBox = Bit
                ' money
                Money = 9
                Price = Money : Num = Money : _Money = Money : D_Money = Money : V_Money = Money : Z_Money = Money : FarsiNumber = Money
                ' decimal / numeric
                _Decimal = 10
                Number_18_3 = _Decimal : Virtual_Int_Default_0 = _Decimal
                ' solar date kept as char(10), e.g. 1402/05/01
                [Date] = 11
                _Date = [Date] : D_Date = [Date] : Date_Solar = [Date] : PersianDate = [Date] : Date_ = [Date]
                ' solar date with a length of 10, otherwise date and time
                V_Date = 12
                ' date and time
                DateTime = 13
                Date_Time = DateTime : _Date_Time = DateTime : Dat = DateTime : DateType = DateTime : Z_DateTime = DateTime
                D_Time = DateTime : V_Time = DateTime : Time = DateTime
                ' uniqueidentifier
                GUID = 14
                _Guid = GUID : D_UNIQUEIDENTIFIER = GUID : Z_UniqueIdentifier = GUID : NEWID = GUID
                ' binary (picture)
                Blob = 15
            End Enum

            ''' <summary>
            ''' Role of the column: Show = stored and shown in list grids; Hide = stored, shown only on
            ''' the form; Virtual = a read-only SQL expression, listed but never stored.
            ''' </summary>
            Enum List_View_Type
                Show = 1
                Visible = Show : Main_Show = Show : Primary_Key = Show : Summary = Show : Normal = Show
                IS_Master = Show : Display = Show : Only_View = Show : Both = Show : List = Show
                Hide = 2
                Invisible = Hide : Property_Show = Hide : record = Hide : Detail = Hide : SYS1 = Hide : Hiden = Hide
                Only_List = Hide : Only_Show = Hide : All_Hide = Hide : List_view_Hide = Hide : Tanzimat_UserList = Hide
                Virtual = 3
                External_Tables = Virtual : Search = Virtual : Excel = Virtual : Joint = Virtual : Formula = Virtual
                Speciall_1 = Virtual : ADD_Red = Virtual : Display_Only = Virtual : Disable = Virtual
            End Enum

            ''' <summary>Column name, or the SQL expression of a virtual column.</summary>
            Public Property DB_Name As String
            ''' <summary>Caption; list queries also use it as the column alias.</summary>
            Public Property Caption As String
            ''' <summary>Property name in the model (set by EMVC.V_Objects).</summary>
            Public Property Name As String
            ''' <summary>Column type.</summary>
            Public Property TypeObject As DataType
            ''' <summary>Text length (0 = not given).</summary>
            Public Property Max_Length As Integer
            ''' <summary>The column needs a value (NOT NULL).</summary>
            Public Property Is_Require As Boolean
            ''' <summary>Role in lists (see List_View_Type).</summary>
            Public Property List_View As List_View_Type
            ''' <summary>Linked table (MVC_Classes.Table_Type) or lookup list (Noe_Child) number; 0 = none.</summary>
            Public Property Link As Integer
            ''' <summary>Lists show the linked record's caption.</summary>
            Public Property Is_Join As Boolean
            ''' <summary>The current value (Nothing when empty).</summary>
            Public Property Value As Object

            ''' <summary>
            ''' A typed column. The 5th argument (also named Is_Nullable or _is_require) is True when the
            ''' column needs a value. _Noe_Child links the column to a lookup list.
            ''' </summary>
            Public Sub New(ByVal DB_Name As String, ByVal Caption As String, Optional ByVal _TypeObject As DataType = DataType.String, Optional ByVal _max_Length As Integer = 0,
                           Optional ByVal Is_Nullable As Boolean = False, Optional ByVal List_View As List_View_Type = List_View_Type.Show,
                           Optional ByVal _Noe_Child As Integer = 0, Optional ByVal _is_require As Boolean? = Nothing, Optional ByVal _lst_View_Type As List_View_Type? = Nothing)
                Me.DB_Name = DB_Name
                Me.Caption = Caption
                TypeObject = _TypeObject
                Max_Length = _max_Length
                Is_Require = If(_is_require, Is_Nullable)
                Me.List_View = If(_lst_View_Type, List_View)
                Link = _Noe_Child
            End Sub

            ''' <summary>
            ''' A column linked to a table (MVC_Classes.Table_Type number) or a lookup list (Noe_Child
            ''' number; columns named Code_SL_*). Is_Join: lists show the linked record's caption.
            ''' </summary>
            Public Sub New(ByVal DB_Name As String, ByVal Caption As String, ByVal Is_Require As Boolean, ByVal Link As Integer,
                           Optional ByVal List_View As List_View_Type = List_View_Type.Show, Optional ByVal Is_Join As Boolean = False, Optional ByVal data_Type As DataType = DataType.Int)
                Me.DB_Name = DB_Name
                Me.Caption = Caption
                Me.Is_Require = Is_Require
                Me.Link = Link
                Me.List_View = List_View
                Me.Is_Join = Is_Join
                TypeObject = data_Type
            End Sub

            ''' <summary>A virtual column: DB_Name is a SQL expression, read-only.</summary>
            Public ReadOnly Property Is_Virtual As Boolean
                Get
                    Return List_View = List_View_Type.Virtual
                End Get
            End Property

            ''' <summary>The link is to a lookup list (SUB_Child) rather than to a table.</summary>
            Public ReadOnly Property Is_Link_SubChild As Boolean
                Get
                    Return Link <> 0 AndAlso DB_Name.StartsWith("Code_SL_", StringComparison.OrdinalIgnoreCase)
                End Get
            End Property

            ''' <summary>Database type of the column; a linked column is always int.</summary>
            Public ReadOnly Property SqlType As SqlDbType
                Get
                    If Link <> 0 Then Return SqlDbType.Int
                    Select Case TypeObject
                        Case DataType.String : Return SqlDbType.NVarChar
                        Case DataType.Char : Return SqlDbType.Char
                        Case DataType.Mobile, DataType.NumberString : Return SqlDbType.VarChar
                        Case DataType.Int : Return SqlDbType.Int
                        Case DataType.BigInt : Return SqlDbType.BigInt
                        Case DataType.Int16 : Return SqlDbType.SmallInt
                        Case DataType.Byte : Return SqlDbType.TinyInt
                        Case DataType.Bit : Return SqlDbType.Bit
                        Case DataType.Money : Return SqlDbType.Money
                        Case DataType._Decimal : Return SqlDbType.Decimal
                        Case DataType.Date : Return SqlDbType.Char
                        Case DataType.V_Date : Return If(Max_Length = 10, SqlDbType.Char, SqlDbType.DateTime)
                        Case DataType.DateTime : Return SqlDbType.DateTime
                        Case DataType.GUID : Return SqlDbType.UniqueIdentifier
                        Case Else : Return SqlDbType.VarBinary
                    End Select
                End Get
            End Property

            ''' <summary>The column holds text (its value is a String).</summary>
            Public ReadOnly Property Is_Text As Boolean
                Get
                    Select Case SqlType
                        Case SqlDbType.NVarChar, SqlDbType.VarChar, SqlDbType.Char : Return True
                        Case Else : Return False
                    End Select
                End Get
            End Property

            ''' <summary>T-SQL type text, e.g. NVARCHAR(50), CHAR(10), INT.</summary>
            Public Function SQL_Type_Name() As String
                Dim xLen = If(Max_Length > 0 AndAlso Max_Length <= 4000, Max_Length.ToString(), "MAX")
                Select Case SqlType
                    Case SqlDbType.NVarChar : Return $"NVARCHAR({xLen})"
                    Case SqlDbType.VarChar : Return $"VARCHAR({If(Max_Length > 0, xLen, "50")})"
                    Case SqlDbType.Char : Return $"CHAR({If(Max_Length > 0, xLen, "10")})"
                    Case SqlDbType.Decimal : Return "DECIMAL(18,3)"
                    Case SqlDbType.VarBinary : Return "VARBINARY(MAX)"
                    Case Else : Return SqlType.ToString().ToUpperInvariant()
                End Select
            End Function

            ''' <summary>Value, or a default by type when it is Nothing or DBNull: 0 for numbers and links, False for bit, "" for text and solar dates, Now for date-times, an empty array for binary.</summary>
            Public ReadOnly Property Value_NotNull As Object
                Get
                    If Value IsNot Nothing AndAlso Not TypeOf Value Is DBNull Then Return Value
                    Select Case SqlType
                        Case SqlDbType.Int : Return 0
                        Case SqlDbType.BigInt : Return 0L
                        Case SqlDbType.SmallInt : Return 0S
                        Case SqlDbType.TinyInt : Return CByte(0)
                        Case SqlDbType.Bit : Return False
                        Case SqlDbType.Money, SqlDbType.Decimal : Return 0D
                        Case SqlDbType.DateTime : Return Now
                        Case SqlDbType.VarBinary : Return New Byte() {}
                        Case Else : Return ""
                    End Select
                End Get
            End Property

            ''' <summary>Condition/assignment text "DB_Name op @DB_Name", e.g. "Code_Consultant = @Code_Consultant"; Prefix (a table alias) goes before the column.</summary>
            Public Function DB_Name_Param(ByVal Prefix As String, ByVal Op As String) As String
                Return If(String.IsNullOrEmpty(Prefix), "", Prefix & ".") & DB_Name & Op & "@" & DB_Name
            End Function

            ''' <summary>Adds the parameter "@DB_Name" with this column's SqlType and the given value to xPA.</summary>
            Public Sub Set_Param(ByVal xPA As ERP.Data.Data_ParametrCollection, ByVal Value As Object, ByVal IsOutput As Boolean)
                xPA.Add("@" & DB_Name, SqlType, Value, IsOutput, Max_Length)
            End Sub

        End Class

    End Class

End Namespace
