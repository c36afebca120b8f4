Partial Module Fun_Appdef
    ''' <summary>
    ''' The voucher of prepayment by單號 (TBB183): the prepayment C06, input tax C07 and remittance fee C08 on the debit side; what was
    ''' paid, in cash (C05 "A") or from the bank, on the credit side.
    ''' </summary>
    Public Function fun_傳票_預付貨款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_預收付(DB, "TBB183", DB.puACC_InCode_預付貨款單, "預付貨款單號:", by單號, ref傳票編碼, errMessage)
    End Function
    ''' <summary>
    ''' The voucher of advance receipt by單號 (TBB187): what was received, in cash (C05 "A") or into the bank, and the fee C08 on the
    ''' debit side; the advance C06 and output tax C07 on the credit side.
    ''' </summary>
    Public Function fun_傳票_預收貨款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_預收付(DB, "TBB187", DB.puACC_InCode_預收貨款單, "預收貨款單號:", by單號, ref傳票編碼, errMessage)
    End Function
    Private Function fun_傳票_預收付(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal code As String, ByVal title As String, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C01,C03,C05,C06,C07,C08 from " & tb & " where A01=?", by單號)
            If dt.Rows.Count = 0 Then Return True
            Dim r As DataRow = dt.Rows(0), c As Func(Of String, Double) = Function(k) CDBL_X(r(k))
            Dim cash As String = If(Trim(r("C05") & "") = "A", DB.puAC_Ce_現金, pub_autoCode_銀行存款)
            Dim lines As List(Of Object())
            If tb = "TBB183" Then
                lines = New List(Of Object()) From {New Object() {DB.puAC_Ce_預付貨款, c("C06"), DB.puACC_借}, New Object() {DB.puAC_Ce_進項稅額, c("C07"), DB.puACC_借},
                    New Object() {DB.puAC_Ce_整批付款_匯款手續費, c("C08"), DB.puACC_借}, New Object() {cash, c("C06") + c("C07") + c("C08"), DB.puACC_貸}}
            Else
                lines = New List(Of Object()) From {New Object() {cash, c("C06") + c("C07") - c("C08"), DB.puACC_借}, New Object() {DB.puAC_Ce_整批付款_匯款手續費, c("C08"), DB.puACC_借},
                    New Object() {DB.puAC_Ce_預收貨款, c("C06"), DB.puACC_貸}, New Object() {DB.puAC_Ce_營業稅額, c("C07"), DB.puACC_貸}}
            End If
            If Not fun_傳票_Post(DB, Trim(r("C01") & ""), Trim(r("C03") & ""), code, by單號, title & by單號, lines, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The voucher of payment request by請款單號 (TBB167, lines TBB168: C07 account, C05 amount): each line on the debit side, the total owed to the supplier on the credit side.</summary>
    Public Function fun_傳票_請款單_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by請款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim total As Double = 0
            Dim vl As New List(Of Object())
            For Each d As DataRow In SqlP_Table(DB, "select C05,C07 from TBB168 where A01=? order by A02", by請款單號).Rows
                vl.Add(New Object() {Trim(d("C07") & ""), CDBL_X(d("C05")), DB.puACC_借})
                total += CDBL_X(d("C05"))
            Next
            vl.Add(New Object() {DB.puAC_Ce_應付帳款, total, DB.puACC_貸})
            Dim day As String = SqlP_Get(DB, "select C01 from TBB167 where A01=?", by請款單號)
            If Not fun_傳票_Post(DB, day, byWhID, DB.puACC_InCode_請款單, by請款單號, "請款單號:" & by請款單號, vl, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function
End Module
