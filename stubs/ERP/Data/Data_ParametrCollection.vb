' Stand-in for the maker's framework (ERP.Data): the collection of SQL parameters that the
' program hands to Data_Access. Each item keeps its name, SqlDbType, value, output flag and size.

Namespace ERP.Data

    ''' <summary>One SQL parameter: Name ("@X"), DbType, Value, IsOutput, Size.</summary>
    Public Class Data_Parametr
        Public Name As String
        Public DbType As SqlDbType
        Public Value As Object
        Public IsOutput As Boolean
        Public Size As Integer
    End Class

    ''' <summary>SQL parameters in the order they were added; enumerate it or read Items.</summary>
    Public Class Data_ParametrCollection
        Implements IEnumerable(Of Data_Parametr)

        ''' <summary>The parameters, in the order added.</summary>
        Public ReadOnly Items As New List(Of Data_Parametr)

        ''' <summary>Adds a parameter; a name already present is replaced.</summary>
        Public Function Add(ByVal Name As String, ByVal DbType As SqlDbType, ByVal Value As Object, Optional ByVal IsOutput As Boolean = False, Optional ByVal Size As Integer = 0) As Data_Parametr
            Items.RemoveAll(Function(p) String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase))
            Dim xP As New Data_Parametr With {.Name = Name, .DbType = DbType, .Value = If(Value, DBNull.Value), .IsOutput = IsOutput, .Size = Size}
            Items.Add(xP)
            Return xP
        End Function

        ''' <summary>Number of parameters.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The parameter of the given name (with or without "@"), or Nothing.</summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Data_Parametr
            Get
                Dim xN = If(Name.StartsWith("@"), Name, "@" & Name)
                Return Items.Find(Function(p) String.Equals(p.Name, xN, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        ''' <summary>Removes all parameters.</summary>
        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Data_Parametr) Implements IEnumerable(Of Data_Parametr).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

End Namespace
