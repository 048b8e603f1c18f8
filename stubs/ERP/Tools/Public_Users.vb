' Stand-in for the maker's framework (ERP.Tools.Public_Users): the signed-in user and the forms
' the user may use. The program's Clinic.Public_Users fills the access list.

Namespace ERP.Tools

    Public Class Public_Users
        ''' <summary>The signed-in user's code.</summary>
        Public Property Code_User As Long
        ''' <summary>One entry per category, then one per form the user's rights name.</summary>
        Public Property Z_Form_Access As New List(Of Form_Access)
        ''' <summary>The user's rights: entries of a right digit and a 3-character table type.</summary>
        Public Property Z_ENC_Acces As String() = New String() {}

        ''' <summary>A form (or category) and what the user may do with it.</summary>
        Public Class Form_Access
            Public Property Type As Integer
            Public Property Name As String
            Public Property Caption As String
            Public Property Category As ERP.Public.EMVC.Category
            Public Property IS_List As Boolean
            Public Property IS_New As Boolean
            Public Property IS_Edit As Boolean
            Public Property IS_Delete As Boolean
            Public Property IS_Print As Boolean

            Public Sub New(ByVal Type As Integer, ByVal Name As String, ByVal Caption As String, ByVal Category As ERP.Public.EMVC.Category)
                Me.Type = Type
                Me.Name = Name
                Me.Caption = Caption
                Me.Category = Category
            End Sub
        End Class
    End Class

End Namespace
