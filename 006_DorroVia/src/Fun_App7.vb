' Module Fun_App7: memo, tax and reversal helpers the forms call.
Partial Module Fun_App7
    ''' <summary>Puts the distinct non-blank values of column col of dt into code, comma-joined, and adds them to memo.</summary>
    Public Sub RE_MEMO(ByVal col As String, ByVal dt As DataTable, ByRef code As String, ByRef memo As String, ByVal start As Integer)
        Dim seen As New List(Of String)
        If dt IsNot Nothing AndAlso dt.Columns.Contains(col) Then
            For i As Integer = Math.Max(start, 0) To dt.Rows.Count - 1
                Dim v As String = Trim(dt.Rows(i)(col) & "")
                If v <> "" AndAlso Not seen.Contains(v) Then seen.Add(v)
            Next
        End If
        code = String.Join(",", seen)
        If code <> "" Then memo = If(memo & "" = "", code, memo & "," & code)
    End Sub
    ''' <summary>
    ''' Splits the tax-inclusive total TRamt at rate PuC20: net (datax), tax (datax1) and total
    ''' (datax2); the fi free lines worth fiAmt carry no tax. flagRoundADD tells that the tax was rounded.
    ''' </summary>
    Public Sub fun_get稅額計算(ByRef datax As String, ByRef datax1 As String, ByRef datax2 As String, ByVal TRamt As Object,
                           ByVal fiAmt As Object, ByVal fi As Integer, ByRef flagRoundADD As Boolean)
        Dim rate As Double = CDBL_X(PuC20), total As Double = CDBL_X(TRamt), taxable As Double = total - If(fi > 0, CDBL_X(fiAmt), 0)
        Dim exact As Double = taxable * rate / (1 + rate)
        Dim tax As Double = Math.Round(exact, MidpointRounding.AwayFromZero)
        flagRoundADD = tax <> exact
        datax = (total - tax).ToString : datax1 = tax.ToString : datax2 = total.ToString
    End Sub
    ''' <summary>Removes the income/expense record (TBB012) of kind made for source document no; False with rMsg on failure.</summary>
    Public Function fun_DelTBB012(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal no As String, ByVal type As String, ByRef rMsg As String) As Boolean
        Try
            For Each r As DataRow In SqlTableP(DB, "select A01 from TBB012 where C10=? and C11=? and A02=?", kind, no, type).Rows
                SqlExecP(DB, "delete from TBB013 where A01=?", r("A01") & "")
                SqlExecP(DB, "delete from TBB012 where A01=?", r("A01") & "")
            Next
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
End Module
