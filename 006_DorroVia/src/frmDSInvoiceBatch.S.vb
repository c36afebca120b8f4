Partial Public Class frmDSInvoiceBatch
    ''' <summary>
    ''' Issues the e-invoice of sale (grid row i) at provider c16 from the row and its lines in mydt2 (pub_電子發票開立), with
    ''' the carrier kind ("3" mobile, "6" member) and number when given. One invoice for several sales (open_one) is issued
    ''' with the first sale for the whole amount; the others record its number and give False without isWrong, so they are
    ''' neither counted nor printed again. A failure is shown here and sets isWrong, which stops the batch.
    ''' </summary>
    Private Function funInvoice_電子發票(ByVal sale As String, ByVal wh As String, ByRef page1 As Integer, ByRef i As Integer, ByVal c16 As Integer, ByRef rNo As String,
                                       Optional ByRef isWrong As Boolean = False, Optional ByVal kind As String = "", Optional ByVal carrier As String = "") As Boolean
        Dim g As DataGridViewCellCollection = DataGridView1.Rows(i).Cells, er As String = "", a As String = ""
        Dim first As Boolean = Not open_one OrElse sale = first_saleno
        Dim remark As String = Trim(g(GC09).Value & "") & If(open_one, " 彙開:" & first_saleno & " $" & money_3, "")
        If pub_電子發票開立(AdoConn1, c16, wh, sale, Trim(g(7).Value & ""), txtC12.Text.Trim, Trim(g(GC44).Value & ""), Trim(g(GC43).Value & ""),
                           If(open_one, If(first, money_1, 0), CDBL_X(g(4).Value)), If(open_one, If(first, money_2, 0), CDBL_X(g(5).Value)), remark,
                           mydt2.Select("銷售單號='" & sale.Replace("'", "''") & "'"), kind, carrier, page1, rNo, a, er, If(open_one, first_saleno, "")) Then Return first
        isWrong = True
        MsgBox_fw(fw("銷售單號:") & sale & vbCrLf2 & er & vbCrLf2 & fw("剩下發票自動停止產生."))
        Return False
    End Function
    ''' <summary>The same for the row of sale; True also for a sale that only joined the first one's invoice.</summary>
    Private Function funInvoice_電子發票_光貿(ByVal sale As String, ByVal wh As String, ByVal c16 As Integer, ByRef rNo As String) As Boolean
        Dim i As Integer = (From r As DataGridViewRow In DataGridView1.Rows Where Trim(r.Cells(1).Value & "") = sale).First.Index, w As Boolean = False
        Return funInvoice_電子發票(sale, wh, 0, i, c16, rNo, w) OrElse Not w
    End Function
End Class
