Imports ERP.Public.EMVC

''' <summary>
''' A plain set of access flags. Every flag starts False until it is assigned.
''' </summary>
Public Class Sub_Access_Class
    ''' <summary>
    ''' All twenty flags are auto-implemented public Booleans with no validation or links between
    ''' them, so setting one never changes another.
    ''' </summary>
    Public Property IS_List_Faktor As Boolean
    Public Property IS_List_Customer As Boolean
    Public Property IS_List_Product As Boolean
    Public Property IS_List_Input As Boolean
    Public Property IS_List_Return As Boolean
    Public Property IS_List_Kardex As Boolean
    Public Property IS_Checkout As Boolean
    Public Property IS_Bank As Boolean
    Public Property IS_Balance As Boolean
    Public Property IS_Off_Faulty As Boolean
    Public Property IS_Return As Boolean
    Public Property IS_Changhe As Boolean
    Public Property IS_Off_Order As Boolean
    Public Property IS_Bon As Boolean
    Public Property IS_Print_Order As Boolean
    Public Property IS_Order_SMS As Boolean
    ''' <summary>
    ''' The four IS_A_ flags close the class; like the rest, each keeps its value until a caller
    ''' sets it again.
    ''' </summary>
    Public Property IS_A_Control As Boolean
    Public Property IS_A_StockTaking As Boolean
    Public Property IS_A_Input As Boolean
    Public Property IS_A_Return As Boolean
End Class
