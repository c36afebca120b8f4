Partial Public Class prnTradeTotal
    Inherits System.Windows.Forms.Form

    ''' <summary>The sales (TBB009) of the period summed by day (rb1) or by store (rb2): count, goods, services and total, put into Excel.</summary>
    Private Sub subPrn2()
        Dim key As String = If(rb2.Checked, "a.C43", "a.C01")
        Dim sql As String = "select " & key & " as " & If(rb2.Checked, "據點", "日期") & ",count(a.A01) as 筆數,sum(a.C10) as 商品,sum(a.C11) as 服務,sum(a.C15) as 金額" &
            If(ckCosts.Checked, ",sum((select sum(x.C02*x.C27) from TBB011 x where x.A01=a.A01)) as 成本", "") &
            " from TBB009 a where a.C01 between ? and ?"
        Dim v As New List(Of Object) From {TxtDay1.Text, TxtDay2.Text}
        If ComboWarehouse.SelectedValue & "" <> "" Then sql &= " and a.C43=?" : v.Add(ComboWarehouse.SelectedValue & "")
        pub_DtToExcel(SqlP_Table(AdoConn1, sql & " group by " & key & " order by 1", v.ToArray), fw("《 交易統計表 》") & " " & TxtDay1.Text & "~" & TxtDay2.Text)
    End Sub
End Class
