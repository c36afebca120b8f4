Imports Xunit
Imports DorroVia

' Handlers written for events group 4 (issue 10), run through the forms' own controls; no database is needed.
Public Class EventsGroup4Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub Receivables_overdue_only_unbinds_the_dates_and_unticking_restores_this_month()
        Using f As New prnARLIst
            Dim ck As CheckBox = Ctl(Of CheckBox)(f, "CheckBox1"), d1 As TextBox = Ctl(Of TextBox)(f, "TxtDay1"), d2 As TextBox = Ctl(Of TextBox)(f, "TxtDay2")
            ck.Checked = True
            Assert.Equal("1900/01/01", d1.Text)
            Assert.Equal("2199/12/31", d2.Text)
            Assert.True(Ctl(Of RadioButton)(f, "rbC04").Checked)
            ck.Checked = False
            Assert.Equal(Fun_Days.FormatDay(Fun_Days.Cdays(), "yyyy/MM/01"), d1.Text)
            Assert.Equal(Fun_Days.Cdays(), d2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Mail_attachment_name_drops_what_a_file_name_refuses()
        Using f As New frmSMailMsg
            Dim t As TextBox = Ctl(Of TextBox)(f, "txtFname")
            t.Text = "report/2024"
            Assert.Equal("report2024", t.Text)
        End Using
    End Sub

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
        Dim hist As New Dictionary(Of String, List(Of Date)) From {{"C1", New List(Of Date) From {#1/1/2024#, #1/2/2024#}}}
        Dim t As DataTable = frmStoreMain.StepTable(rows, hist, "B", "A", "2024/01/02", 0, 9999)
        Dim all As DataRow = t.Select("日期='2024/01/02' and 倉庫代號=''")(0)
        Assert.Equal(200.0, CDbl(all("銷售額")))
        Assert.Equal(20.0, CDbl(all("退貨額")))
        Assert.Equal(2.0, CDbl(all("人次")))
        Assert.Equal(100.0, CDbl(all("回客率")))
        Assert.Equal(100.0, CDbl(all("客單價")))
        Assert.Equal(200.0, CDbl(all("銷售額_1")))
        Assert.Empty(t.Select("日期<'2024/01/02'"))
        Assert.Equal(150.0, CDbl(t.Select("日期='2024/01/02' and 倉庫代號='W1'")(0)("銷售額")))
        Assert.Equal("2023/01", frmStoreMain.PrevStepKey("C", "2024/01", "B"))
        Assert.Equal("2024/01/02 09:00", frmStoreMain.PrevStepKey("A", "2024/01/02 10:00", "A"))
    End Sub

    <Fact>
    Public Sub Item_list_dates_count_for_the_cost_record_and_the_site_for_the_stock_record()
        Using f As New prnItemList
            Ctl(Of RadioButton)(f, "rb成本").Checked = True
            Assert.True(Ctl(Of TextBox)(f, "txtDay1").Enabled)
            Assert.False(Ctl(Of ComboBox)(f, "ComboWarehouse").Enabled)
            Ctl(Of RadioButton)(f, "rb庫存").Checked = True
            Assert.False(Ctl(Of TextBox)(f, "TxtDay").Enabled)
            Assert.True(Ctl(Of ComboBox)(f, "ComboWarehouse").Enabled)
        End Using
    End Sub
End Class
