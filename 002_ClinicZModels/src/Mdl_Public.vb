Imports ERP.Public
Imports Clinic.Z_Models.MVC_Classes

Public Module Mdl_Public
    ''' <summary>
    ''' Returns a new model for the given table type. Any type without a case returns Nothing, for
    ''' example xNot, S_Picture, C_Interview, ACC_Discount or SMS_List_Send, so callers must check
    ''' the result.
    ''' </summary>
    Public Function Load_Class(Noe_Table As Table_Type) As EMVC
        ' Co begins as a plain EMVC instance, but every case below either replaces it with a new
        ' model or returns Nothing, so that first instance is never handed back to a caller.
        Dim Co As New EMVC

        ' Each call builds a fresh object, so two calls with the same type, for example C_Customer
        ' twice, give two separate instances that share no state through this module.
        Select Case Noe_Table
            Case Table_Type.Sub_Child
                ' Every case assigns a class named like its enum member into Co, which is typed
                ' EMVC, so callers see each model only through that base type.
                Co = New Sub_Child
            Case Table_Type.S_Branch
                Co = New S_Branch
            Case Table_Type.S_User_Setting
                Co = New S_User_Setting
            Case Table_Type.SMS_Send_OK
                Co = New SMS_Send_OK
            Case Table_Type.S_Setting_Branch
                Co = New S_Setting_Branch
            Case Table_Type.S_Version
                Co = New S_Version
            Case Table_Type.S_User_Log
                Co = New S_User_Log
            Case Table_Type.C_Meeting
                Co = New C_Meeting
            Case Table_Type.C_Notes
                Co = New C_Notes
            Case Table_Type.C_Consultant
                Co = New C_Consultant
            Case Table_Type.C_Customer
                Co = New C_Customer
            Case Table_Type.C_Reservation
                Co = New C_Reservation
            Case Table_Type.C_Waiting_List
                Co = New C_Waiting_List
            Case Table_Type.C_Session
                Co = New C_Session
            Case Table_Type.C_Session_Items
                Co = New C_Session_Items
            Case Table_Type.C_Workshop
                Co = New C_Workshop
            Case Table_Type.C_Workshop_Items
                Co = New C_Workshop_Items
            Case Table_Type.C_WorkHour_List
                Co = New C_WorkHour_List
            Case Table_Type.C_WorkHour_List_Items
                Co = New C_WorkHour_List_Items

            ' Matching is by the enum value alone, so the order of these cases has no effect on
            ' which model is built.
            Case Table_Type.ACC_Bank
                Co = New ACC_Bank
            Case Table_Type.ACC_POS
                Co = New ACC_POS
            Case Table_Type.ACC_Cashier
                Co = New ACC_Cashier
            Case Table_Type.ACC_DepositBank
                Co = New ACC_DepositBank
            Case Table_Type.ACC_Payment_Pos
                Co = New ACC_Payment_Pos
            Case Table_Type.ACC_PaymentReturn
                Co = New ACC_PaymentReturn
            Case Table_Type.ACC_Report
                Co = New ACC_Report
            Case Table_Type.ACC_ForPay
                Co = New ACC_ForPay
            Case Table_Type.ACC_Consultant
                Co = New ACC_Consultant

            ' A new Table_Type member also needs a case here, or this returns Nothing for it.
            Case Table_Type.Web_Reservation
                Co = New Web_Reservation
            Case Table_Type.Web_Reservation_Items
                Co = New Web_Reservation_Items


            ' This branch returns at once, so the IsNothing check below is reached only after a
            ' case has assigned a new model.
            Case Else
                Return Nothing
        End Select
        If IsNothing(Co) Then Return Nothing
        Return Co
    End Function
End Module
