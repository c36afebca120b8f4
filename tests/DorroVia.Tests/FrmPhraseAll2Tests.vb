Imports Xunit
Imports DorroVia

' The phrase lists kept on a grid (frmPhraseAll2; frmDailySalePOSAreaC keeps the shelves the same way): a phrase typed without a
' code gets the next one before the list is stored.
Public Class FrmPhraseAll2Tests
    <Fact>
    Public Sub New_phrase_gets_the_next_code()
        Dim kept As DataTable = Nothing
        OnShown(Of frmPhraseAll2)(Sub(f)
                                      kept = CType(Ctl(Of DataGridView)(f, "DataGridView1").DataSource, DataTable)
                                      kept.Rows.Add("001", "商品一批")
                                      kept.Rows.Add("", "文具一批")
                                      Ctl(Of Button)(f, "cmdOK").PerformClick()
                                  End Sub)
        Using f As New frmPhraseAll2
            Ctl(Of Label)(f, "lblAcc").Text = "0"
            f.ShowDialog()
        End Using
        Assert.Equal("002", kept.Rows(1)("A01"))
    End Sub
End Class
