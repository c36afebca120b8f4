Imports Xunit
Imports DorroVia

' The accounts screen frmACS: after 取消 its list's row follows the account shown; fed rows, no database is needed.
Public Class FrmACSTests
    <Fact>
    Public Sub Cancel_puts_the_list_on_the_account_shown()
        Using f As New frmACS, host As New Form
            Dim dt As DataTable = CType(Field(f, "mydt"), DataTable)
            For Each c As String In {"A01", "C01", "C02N", "C02"}
                dt.Columns.Add(c)
            Next
            For Each a As String In {"1101", "1102", "1103"}
                dt.Rows.Add(a, "科目" & a, "[1]資產", "1")
            Next
            f.myRS.DataSource = dt : f.myRS.Position = 2
            host.Controls.Add(f.DataGridView1) : host.Show()
            Handler(f, "cmdCancel_Click", EventArgs.Empty)
            Assert.Equal("1103", Box(f, "TxtA01").Text)
            Assert.Equal(2, f.DataGridView1.CurrentCell.RowIndex)
        End Using
    End Sub
End Class
