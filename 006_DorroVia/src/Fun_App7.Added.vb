' Refunds of prepayments (TBB183) and advance receipts (TBB187): C30 refunded, C31 its day, C32 cash (A) or remittance; the refund counts as used (C09).
Partial Module Fun_App7
    ''' <summary>The supplier gives back what is left of prepayment A01 (C06 less C09) on day, in cash or into bank; False with rMsg.</summary>
    Public Function fun_預付款_廠商退回(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal type As String, ByVal day As String, ByVal bank As String, ByRef rMsg As String) As Boolean
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C03,C06-C09 as Rest from TBB183 where A01=? and C31=''", A01)
            If dt.Rows.Count = 0 OrElse CDBL_X(dt.Rows(0)("Rest")) <= 0 Then rMsg = fw("預付貨款單無餘額可退回:") & A01 : Return False
            Dim amt As Double = CDBL_X(dt.Rows(0)("Rest"))
            SqlP_Exec(DB, "update TBB183 set C09=C09+?,C30=?,C31=?,C32=? where A01=?", amt, amt, day, type, A01)
            If type <> "A" AndAlso Trim(bank & "") <> "" Then
                Dim no As String = ""
                Return New EZTSlogic.BACC().fun_銀行往來_SysTem(DB, day, "B", bank, Trim(dt.Rows(0)("C03") & ""), amt, DB.puACC_InCode_預付貨款單, A01,
                                                              fw("預付貨款退回:") & A01, no, PubLoginID, rMsg)
            End If
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>The refund of advance receipt A01 to the customer is undone, with the bank entries it made.</summary>
    Public Function fun_預收款_顧客退回取消(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rMsg As String) As Boolean
        Return fun_退回取消(DB, "TBB187", A01, rMsg)
    End Function
    ''' <summary>The refund of document A01 of tb (TBB183 prepayment or TBB187 advance receipt) is undone.</summary>
    Private Function fun_退回取消(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String, ByRef rMsg As String) As Boolean
        Try
            If Not fun_銀行往來_Del(DB, If(tb = "TBB183", DB.puACC_InCode_預付貨款單, DB.puACC_InCode_預收貨款單), A01, rMsg) Then Return False
            SqlP_Exec(DB, "update " & tb & " set C09=C09-C30,C30=0,C31='',C32='' where A01=? and C31<>''", A01)
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function

    ' The other halves of the refunds above: an advance receipt paid back to the customer, a supplier's refund undone.
    ''' <summary>
    ''' What is left of advance receipt A01 (TBB187 C06 less C09) is paid back to the customer on day, in cash (type A) or from bank with
    ''' the remittance fee (C37); it then counts as used (C09). False with rMsg.
    ''' </summary>
    Public Function fun_預收款_顧客退回(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal type As String, ByVal day As String, ByVal bank As String,
                                  ByVal fee As Double, ByRef rMsg As String) As Boolean
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C03,C06-C09 as Rest from TBB187 where A01=? and C31=''", A01)
            If dt.Rows.Count = 0 OrElse CDBL_X(dt.Rows(0)("Rest")) <= 0 Then rMsg = fw("預收貨款單無餘額可退回:") & A01 : Return False
            Dim amt As Double = CDBL_X(dt.Rows(0)("Rest")), wh As String = Trim(dt.Rows(0)("C03") & ""), no As String = ""
            SqlP_Exec(DB, "update TBB187 set C09=C09+?,C30=?,C31=?,C32=?,C37=? where A01=?", amt, amt, day, type, fee, A01)
            If type = "A" OrElse Trim(bank & "") = "" Then Return True
            Dim BA As New EZTSlogic.BACC
            Return BA.fun_銀行往來_SysTem(DB, day, "A", bank, wh, amt, DB.puACC_InCode_預收貨款單, A01, fw("預收貨款退回:") & A01, no, PubLoginID, rMsg) AndAlso
                (fee = 0 OrElse BA.fun_銀行往來_SysTem(DB, day, "E", bank, wh, fee, DB.puACC_InCode_預收貨款單, A01, fw("預收貨款退回手續費:") & A01, no, PubLoginID, rMsg))
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>The supplier's refund of prepayment A01 is undone, with the bank entries it made; what it took is free again.</summary>
    Public Function fun_預付款_廠商退回取消(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rMsg As String) As Boolean
        Return fun_退回取消(DB, "TBB183", A01, rMsg)
    End Function
End Module
