Imports Xunit
Imports DorroVia

' 採購未到 (prnPurDiff) opened from the purchase suggestion's 採購數 column: it reads the line's item and warehouse (庫別) from
' the suggestion; opened from the item's stock list (prnItemList, column 採購未到): the list's item at the site clicked. No database
' is needed to see what it lists.
Public Class PrnPurDiffTests
    <Fact>
    Public Sub Pending_purchases_of_a_suggestion_are_those_of_its_warehouse()
        Dim site As String = Nothing
        OnShown(Of prnPurDiff)(Sub(d)
                                   site = d.hw1
                                   AddHandler d.Shown, Sub() d.Close()
                                   d.Close()
                               End Sub)
        Using f As New frmPurchaseProposal
            f.Show()
            Dim dt As DataTable = Field(f, "mydt")
            For Each c As String In {"CK", "G2Image", "A01", "C01", "安全存量", "補貨點", "庫存數", "採購數", "庫別"}
                dt.Columns.Add(c)
            Next
            dt.Rows.Add(0, Nothing, "P1", "Chair", 0, 0, 0, 5, "W2")
            Run(f, "ShowGrid", False)
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView4")
            g.CurrentCell = g.Rows(0).Cells(7)
            Run(f, "DataGridView4_CellContentClick", g, New DataGridViewCellEventArgs(7, 0))
        End Using
        Assert.Equal("W2", site)
    End Sub

    <Fact>
    Public Sub Pending_purchases_from_the_stock_list_are_those_of_its_item_at_the_site_clicked()
        Dim item As String = Nothing, site As String = Nothing
        OnShown(Of prnPurDiff)(Sub(d)
                                   item = Field(d, "item") : site = d.hw1
                                   AddHandler d.Shown, Sub() d.Close()
                                   d.Close()
                               End Sub)
        Using f As New prnItemList
            f.Show()
            Ctl(Of TextBox)(f, "TxtItem").Text = "P1"
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
            g.DataSource = Rows({"A01", "據點", "SNum", "庫存量", "訂單未出", "採購未到", "ItemCode", "tf_inQy", "tf_outQy"}, {"W2", "Depot", "0", "0", "0", "4", "P1", "0", "0"})
            Dim col As Integer = g.Columns("C04").Index
            Run(f, "DataGridView1_CellContentClick", g, New DataGridViewCellEventArgs(col, 0))
        End Using
        Assert.Equal({"P1", "W2"}, {item, site})
    End Sub
End Class
