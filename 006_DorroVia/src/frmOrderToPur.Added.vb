Partial Public Class frmOrderToPur
    ''' <summary>
    ''' Turns the orders strA01s (a list of quoted order numbers) into one purchase request (TBB165,
    ''' lines TBB166: the item's name in C01 and its code in C02, the ordered quantity summed in C03, at the item's standard price in
    ''' C04, as 申購單 prints them) of warehouse byWh, date
    ''' byDay, supplier bySupp and buyer byStaff, and marks the orders with it (TBB009L.C91) so the
    ''' list no longer offers them. strRetNo gets the new request's number.
    ''' </summary>
    Friend Shared Function fun_orderTopurchase(ByRef DB As EZTSlogic.ClassDB, ByVal strA01s As String, ByVal byWh As String, ByVal byDay As String, ByVal bySupp As String, ByVal byStaff As String, ByRef strRetNo As String, ByRef refMsg As String) As Boolean
        Try
            If strA01s.Trim = "" Then refMsg = fw("請選擇需要轉採購單的訂單") : Return False
            If Not IsDate(byDay) Then byDay = Cdays()
            Dim dt As DataTable = SqlTableP(DB, "select max(b.C01) as C01,a.C01 as C02,sum(a.C02) as C03,max(b.C09) as C04 from TBB011L a left join TBA011 b on a.C01=b.A01" &
                " where a.A01 in (" & strA01s & ") group by a.C01 order by a.C01")
            If dt.Rows.Count = 0 Then refMsg = fw("選取的訂單沒有商品") : Return False
            strRetNo = NumberMY(DB, "TBB165", "A01", byDay)
            SqlExecP(DB, "insert into TBB165 (A01,C01,C02,C03,C04,C05,C08,C10) values (?,?,?,?,?,?,?,?)",
                     strRetNo, byDay, bySupp, fw("訂單轉入:") & strA01s.Replace("'", ""), byWh, "A", byStaff, "")
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim r As DataRow = dt.Rows(i)
                SqlExecP(DB, "insert into TBB166 (A01,A02,C01,C02,C03,C04,C05) values (?,?,?,?,?,?,?)",
                         strRetNo, i + 1, r("C01") & "", r("C02") & "", CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C03")) * CDBL_X(r("C04")))
            Next
            SqlExecP(DB, "update TBB009L set C91=? where A01 in (" & strA01s & ")", strRetNo)
            Return True
        Catch ex As Exception
            refMsg = ex.Message
            Return False
        End Try
    End Function
End Class
