' Stand-in for Janus.Windows.GridEX (a commercial grid that can't be had), as far as the program's
' Public_SMA.vb and the grid stand-in ERP.Tools.UC_Grid use it: a column's type and whether it
' acts as the row selector. The grid that shows the column listens to Changed.

Namespace Janus.Windows.GridEX

    ''' <summary>How a column shows its cells.</summary>
    Public Enum ColumnType
        Text = 0
        CheckBox = 1
    End Enum

    ''' <summary>A grid column; setting a member raises Changed so that the grid can redraw it.</summary>
    Public Class GridEXColumn
        Private _ColumnType As ColumnType = ColumnType.Text
        Private _ActAsSelector As Boolean

        Public Event Changed As EventHandler

        ''' <summary>The column's key: the name of its data column.</summary>
        Public Property Key As String

        Public Sub New(ByVal Key As String)
            Me.Key = Key
        End Sub

        Public Property ColumnType As ColumnType
            Get
                Return _ColumnType
            End Get
            Set(ByVal value As ColumnType)
                _ColumnType = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>True: the column's check boxes select rows.</summary>
        Public Property ActAsSelector As Boolean
            Get
                Return _ActAsSelector
            End Get
            Set(ByVal value As Boolean)
                _ActAsSelector = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace
