Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>True when the invoice printer byPrinter is installed here.</summary>
    Private Function ck_print(ByVal byPrinter As String) As Boolean
        Return New System.Drawing.Printing.PrinterSettings With {.PrinterName = byPrinter}.IsValid
    End Function
End Class
