' Transfers (TBB107 head, TBB108 lines) that orders, sales, returns and restocks make for themselves.
Partial Module Fun_App5
    ''' <summary>
    ''' Transfer of kind (PuTBB107*) for source srcNo on day, from outWh to inWh, of the lines (item, quantity) that linesSql
    ''' gives for srcNo, applied to the stock at once; no gets its number ("" when there are no lines).
    ''' </summary>
    Friend Function fun_轉調撥單(ByRef DB As ClassDB, ByVal kind As String, ByVal srcNo As String, ByVal day As String, ByVal outWh As String, ByVal inWh As String,
                             ByVal linesSql As String, ByVal memo As String, ByVal user As String, ByRef no As String, ByRef err As String) As Boolean
        no = ""
        Try
            If Not IsDate(day) Then day = Cdays()
            Dim lines As DataTable = SqlP_Table(DB, linesSql, srcNo)
            If lines.Rows.Count = 0 Then Return True
            no = NumberMY(DB, "TBB107", "A01", day)
            SqlP_Exec(DB, "insert into TBB107 (A01,C01,C02,C03,C04,C05,C06,C07) values (?,?,?,?,?,?,?,?)", no, day, outWh, inWh, Left(user, 12), Left(memo, 255), srcNo, kind)
            For i As Integer = 0 To lines.Rows.Count - 1
                SqlP_Exec(DB, "insert into TBB108 (A01,A02,C01,C02,C03,C04,C05) values (?,?,?,?,'','','')", no, i + 1, Trim(lines.Rows(i)(0) & ""), CDBL_X(lines.Rows(i)(1)))
            Next
            Return fun_whstock(DB, "TBB108", "TBB108", True, -1, no, "", err)
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>Order by訂單單號's goods (TBB011L) moved from byOutWarehouse to its site C63 on bynewday; the order keeps the transfer in C73.</summary>
    Public Function fun_訂單轉調撥單(ByRef DB As ClassDB, ByVal by訂單單號 As String, ByVal byOutWarehouse As String, ByVal bynewday As String, ByRef byAllocationID As String,
                                  ByVal C153 As String, ByVal byUser As String, ByVal bys_B09L_C91 As String, ByRef errMessage As String) As Boolean
        If Not fun_轉調撥單(DB, PuTBB107訂單, by訂單單號, bynewday, byOutWarehouse, SqlP_Get(DB, "select C63 from TBB009L where A01=?", by訂單單號),
                          "select C01,C02 from TBB011L where A01=?", bys_B09L_C91, byUser, byAllocationID, errMessage) Then Return False
        If byAllocationID <> "" Then SqlP_Exec(DB, "update TBB009L set C73=? where A01=?", byAllocationID, by訂單單號)
        Return True
    End Function
    ''' <summary>Sale by銷售單號's goods (TBB011) moved from byOutWarehouse to the sale's site C43 on its day.</summary>
    Public Function fun_銷售轉調撥單(ByRef DB As ClassDB, ByVal by銷售單號 As String, ByVal byOutWarehouse As String, ByRef byAllocationID As String,
                                  ByVal C153 As String, ByVal byUser As String, ByRef errMessage As String) As Boolean
        Dim h As DataTable = SqlP_Table(DB, "select C01,C43 from TBB009 where A01=?", by銷售單號)
        If h.Rows.Count = 0 Then Return True
        Return fun_轉調撥單(DB, PuTBB107銷單, by銷售單號, Trim(h.Rows(0)("C01") & ""), byOutWarehouse, Trim(h.Rows(0)("C43") & ""),
                          "select C01,C02 from TBB011 where A01=?", fw("銷售單號:") & by銷售單號, byUser, byAllocationID, errMessage)
    End Function
    ''' <summary>Goods of return by銷退單號 (TBB011R) moved from the return's site C43 to byInWarehouse; the return keeps the transfer in C50.</summary>
    Public Function fun_銷退轉調撥單(ByRef DB As ClassDB, ByVal by銷退單號 As String, ByVal byInWarehouse As String, ByRef byAllocationID As String,
                                  ByVal C153 As String, ByVal byUser As String, ByRef errMessage As String) As Boolean
        Dim h As DataTable = SqlP_Table(DB, "select C01,C43 from TBB009R where A01=?", by銷退單號)
        If h.Rows.Count = 0 OrElse Trim(h.Rows(0)("C43") & "") = byInWarehouse.Trim Then Return True
        If Not fun_轉調撥單(DB, PuTBB107銷退, by銷退單號, Trim(h.Rows(0)("C01") & ""), Trim(h.Rows(0)("C43") & ""), byInWarehouse,
                          "select C01,C02 from TBB011R where A01=?", fw("銷退單號:") & by銷退單號, byUser, byAllocationID, errMessage) Then Return False
        If byAllocationID <> "" Then SqlP_Exec(DB, "update TBB009R set C50=? where A01=?", byAllocationID, by銷退單號)
        Return True
    End Function
End Module
