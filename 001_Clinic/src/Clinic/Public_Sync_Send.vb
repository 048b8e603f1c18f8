Imports ERP.Data
Imports ERP.Public

Namespace Clinic
''' <summary>
''' The sending half of Public_Sync. Each step reads its rows, packs every table as
''' Zip(SerializeObject(DataTable), "CC", KeyWordEnc), the form DZ_Data unpacks, and hands them to
''' the service's Async call; the completion handlers carry the chain on. A code of 0 sends all
''' rows. Each call passes its own state object, so two calls of one kind may run at once.
''' </summary>
Partial Module Public_Sync
    ''' <summary>The rows of SQL (which ends in a WHERE clause), only those of Code unless it is 0.</summary>
    Private Function Sync_Table(ByVal SQL As String, Optional ByVal Field As String = Nothing, Optional ByVal Code As Object = 0) As DataTable
        Dim xPA As New Data_ParametrCollection
        If Val(Code) <> 0 Then
            SQL &= " AND " & Field & " = @Code"
            xPA.Add("@Code", SqlDbType.NVarChar, CStr(Code))
        End If
        Dim DT As DataTable = New Data_Access(WS_Data.E_Data).Get_Table(SQL, xPA)
        DT.TableName = "Table"
        Return DT
    End Function

    Private Function Z_Data(ByVal DT As DataTable) As Byte()
        Return ERP.Public.Public_Main.Zip(ERP.Public.Public_Main.SerializeObject(DT), "CC", KeyWordEnc)
    End Function

    ''' <summary>The consultant's row, its picture and the request types that consultants accept.</summary>
    Public Sub Sync_Send_Consultant(ByVal Code_Consultant As Long)
        Try
            Check_URL()
            Dim Data_Send = Sync_Table("SELECT * FROM C_Consultant WHERE 1 = 1", "Code_Consultant", Code_Consultant)
            Dim Data_Pic = Sync_Table("SELECT P.* FROM S_Picture P INNER JOIN C_Consultant C ON P.Code_S_Picture = C.Code_Picture WHERE 1 = 1", "C.Code_Consultant", Code_Consultant)
            Dim Data_Child = Sync_Table("SELECT * FROM SUB_Child WHERE Noe_SC = " & Z_Models.MVC_Classes.Noe_Child.SL_Type)
            SyncData.Send_ConsultantAsync(Z_Data(Data_Send), Z_Data(Data_Pic), Z_Data(Data_Child), New Object)
        Catch ex As Exception
            PM_Error_Log("Sync_Send_Consultant", "Sync_Error", ex.Message)
        End Try
    End Sub

    ''' <summary>A work-hour list with its items.</summary>
    Public Sub Sync_Send_WorkList(ByVal Code_WorkHour_List As Long)
        Try
            Check_URL()
            Dim Data_Send = Sync_Table("SELECT * FROM C_WorkHour_List WHERE 1 = 1", "Code_WorkHour_List", Code_WorkHour_List)
            Dim Data_Items = Sync_Table("SELECT * FROM C_WorkHour_List_Items WHERE 1 = 1", "Code_WorkHour_List", Code_WorkHour_List)
            SyncData.Send_WorkListAsync(Z_Data(Data_Send), Z_Data(Data_Items), Code_WorkHour_List, New Object)
        Catch ex As Exception
            PM_Error_Log("Sync_Send_WorkList", "Sync_Error", ex.Message)
        End Try
    End Sub

    ''' <summary>A voucher of the ACC_Report view by its ID_Sanad (its first digit names its source).</summary>
    Public Sub Sync_Send_Sanad(ByVal ID_Sanad As Long)
        Try
            Check_URL()
            SyncData.Send_ACCAsync(Z_Data(Sync_Table("SELECT * FROM ACC_Report WHERE 1 = 1", "ID_Sanad", ID_Sanad)), ID_Sanad, New Object)
        Catch ex As Exception
            PM_Error_Log("Sync_Send_Sanad", "Sync_Error", ex.Message)
        End Try
    End Sub

    ''' <summary>Asks the service for the payments made on the reservations awaiting one.</summary>
    Public Sub Recive_ForPay()
        Try
            Check_URL()
            SyncData.Recive_ForPayAsync(Z_Data(Sync_Table("SELECT * FROM ACC_ForPay WHERE 1 = 1")), Nothing, New Object)
        Catch ex As Exception
            PM_Error_Log("Recive_ForPay", "Sync_Error", ex.Message)
        End Try
    End Sub

    ''' <summary>The reservations awaiting an online payment (ACC_ForPay rows).</summary>
    Public Sub Sync_Send_ForPay(ByVal ID_Sanad As Long)
        Try
            Check_URL()
            SyncData.Send_ForPayAsync(Z_Data(Sync_Table("SELECT * FROM ACC_ForPay WHERE 1 = 1", "ID_Sanad", ID_Sanad)), ID_Sanad, New Object)
        Catch ex As Exception
            PM_Error_Log("Sync_Send_ForPay", "Sync_Error", ex.Message)
        End Try
    End Sub
End Module
End Namespace
