' Feeds frmStoreMain.StepTable four sale lines and one customer's visit dates, checks the figures
' of 2024/01/02 for all sites and for site W1, and checks the keys PrevStepKey gives for the step
' before.
Imports Xunit
Imports DorroVia

' The store console frmStoreMain: its step table of sales, returns, visits and returning customers (frmStoreMain.StepTable, PrevStepKey); no database is needed.
Public Class FrmStoreMainTests
    <Fact>
    Public Sub Store_steps_add_sales_returns_visits_returning_customers_and_compare_with_the_step_before()
        Dim rows As New DataTable
        For Each c As String In {"d", "t", "whid", "whn", "cuid", "amt", "ret"}
            rows.Columns.Add(c)
        Next
        rows.Rows.Add("2024/01/01", "10:00", "W1", "A", "C1", "100", "0")
        rows.Rows.Add("2024/01/02", "10:00", "W1", "A", "C1", "150", "0")
        rows.Rows.Add("2024/01/02", "11:00", "W2", "B", "", "50", "0")
        rows.Rows.Add("2024/01/02", "12:00", "W1", "A", "", "0", "20")
        ' C1 has visits on both days, so its visit on 2024/01/02 counts as returning.
        Dim hist As New Dictionary(Of String, List(Of Date)) From {{"C1", New List(Of Date) From {#1/1/2024#, #1/2/2024#}}}
        Dim t As DataTable = frmStoreMain.StepTable(rows, hist, "B", "A", "2024/01/02", 0, 9999)
        Dim all As DataRow = t.Select("日期='2024/01/02' and 倉庫代號=''")(0)
        ' Sales on 2024/01/02 are 150 + 50 + 0 = 200 and the 20 goes to returns; 人次 is 2, and 200
        ' / 2 gives the 100 of 客單價.
        Assert.Equal(200.0, CDbl(all("銷售額")))
        Assert.Equal(20.0, CDbl(all("退貨額")))
        Assert.Equal(2.0, CDbl(all("人次")))
        Assert.Equal(100.0, CDbl(all("回客率")))
        Assert.Equal(100.0, CDbl(all("客單價")))
        Assert.Equal(200.0, CDbl(all("銷售額_1")))
        ' The 2024/01/01 line gives no row of its own in the table.
        Assert.Empty(t.Select("日期<'2024/01/02'"))
        Assert.Equal(150.0, CDbl(t.Select("日期='2024/01/02' and 倉庫代號='W1'")(0)("銷售額")))
        ' Step C on a month key goes back one year; step A on a time key goes back one hour.
        Assert.Equal("2023/01", frmStoreMain.PrevStepKey("C", "2024/01", "B"))
        Assert.Equal("2024/01/02 09:00", frmStoreMain.PrevStepKey("A", "2024/01/02 10:00", "A"))
    End Sub
End Class
