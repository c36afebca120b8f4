Partial Public Class prnTradeDetial
    Inherits System.Windows.Forms.Form

    ''' <summary>The sales (TBB009) of the period in the store, by the salesperson, payment method and customer chosen, one line each
    ''' (with their cost when ckCosts), put into Excel.</summary>
    Private Sub subPrn2()
        Dim sql As String = "select a.A01 as 單號,a.C01 as 日期,a.C02 as 時間,a.C04 as 顧客代碼,c.C02 as 顧客名稱,e.C02 as 人員,d.C01 as 收款方式,a.C15 as 金額" &
            If(ckCosts.Checked, ",(select sum(x.C02*x.C27) from TBB011 x where x.A01=a.A01) as 成本", "") &
            " from ((TBB009 a left join TBA037 c on a.C04=c.A01) left join TBB009AC d on a.C46=d.A01) left join TBA007 e on a.C05=e.A01 where a.C01 between ? and ?"
        Dim v As New List(Of Object) From {TxtDay1.Text, TxtDay2.Text}
        For Each f In {New With {.c = "a.C43", .v = ComboWarehouse.SelectedValue & ""}, New With {.c = "a.C05", .v = ComboEmp.SelectedValue & ""},
                       New With {.c = "a.C46", .v = ComType.SelectedValue & ""}, New With {.c = "a.C04", .v = TxtC.Text.Trim}}
            If f.v.Trim <> "" Then sql &= " and " & f.c & "=?" : v.Add(f.v.Trim)
        Next
        pub_DtToExcel(SqlP_Table(AdoConn1, sql & " order by a.C01,a.C02,a.A01", v.ToArray), fw("《 交易明細表 》") & " " & TxtDay1.Text & "~" & TxtDay2.Text)
    End Sub
End Class
