Imports Xunit
Imports DorroVia

' The batch invoice screen frmDSInvoiceBatch: its carrier buttons, run through the form's own code; no database is needed before the
' sales are queried.
Public Class FrmDSInvoiceBatchTests
    <Fact>
    Public Sub Carrier_buttons_issue_e_invoices_only_for_queried_sales()
        Dim keep As String = Fun_Days.PuC111
        Fun_Days.PuC111 = "F"
        Try
            Using f As New frmDSInvoiceBatch, closer As New DialogCloser
                For Each b As String In {"btnPrnIp", "btnPrnVIP"}
                    GetType(Button).GetMethod("OnClick", Flags).Invoke(Box(f, b), {EventArgs.Empty})
                Next
                Assert.Equal({"請先查詢", "請先查詢"}, closer.Seen)
            End Using
        Finally
            Fun_Days.PuC111 = keep
        End Try
    End Sub
End Class
