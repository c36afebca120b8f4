''' <summary>
''' 周轉日分析 of the item in TxtItem (TL its name): at each location (TBA106 in use) its stock (TBB005 C01), its sales of the
''' last 12 months (TBB011 lines of sales TBB009, the period the purchase suggestion counts), the sales a day and the days
''' the stock lasts at that rate (周轉日, blank without sales).
''' </summary>
Public Class prnSaleItemInfo
    Private Sub prnSaleItemInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品銷售資訊")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            Dim day1 As Date = DateAdd(DateInterval.Year, -1, CDate(CDays()))
            Dim dt As DataTable = SqlTableP(AdoConn1, "select w.A01 as 據點,w.C01 as 據點名稱," & Ft_IIF_Isnull("(select sum(s.C01) from TBB005 s where s.A01=? and s.A03=w.A01)", "0") & " as 庫存," &
                Ft_IIF_Isnull("(select sum(b.C02) from TBB009 h inner join TBB011 b on h.A01=b.A01 where b.C01=? and h.C43=w.A01 and h.C01>=?)", "0") & " as 銷售量" &
                " from TBA106 w where w.C08<>'Y' order by w.A01", TxtItem.Text.Trim, TxtItem.Text.Trim, FormatDay(day1, "yyyy/MM/dd"))
            DataGridView1.DataSource = TurnoverDays(dt, DateDiff(DateInterval.Day, day1, CDate(CDays())))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    ''' <summary>Adds to each row the sales a day (銷售量 over days) and 周轉日, the days 庫存 lasts at that rate.</summary>
    Friend Shared Function TurnoverDays(ByVal dt As DataTable, ByVal days As Long) As DataTable
        dt.Columns.Add("日均銷售", GetType(Double)) : dt.Columns.Add("周轉日", GetType(Object))
        For Each r As DataRow In dt.Rows
            Dim perDay As Double = CDBL_X(r("銷售量")) / Math.Max(days, 1)
            r("日均銷售") = Math.Round(perDay, 4)
            r("周轉日") = If(perDay > 0, CObj(Math.Round(CDBL_X(r("庫存")) / perDay, 1)), DBNull.Value)
        Next
        Return dt
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
