' The invoice on the two-part serial invoice printer (helper G1b).
Partial Module Fun_Print
    ''' <summary>
    ''' Builds the invoice for the serial invoice printer into cnPrint, 24 columns wide: the seller, time, title, buyer's tax ID and
    ''' document number of tbx, one name line and one price*quantity/amount line per item of tby and tbz, then Prn2InvoiceEnd.
    ''' Returns 0, or 1 when it failed.
    ''' </summary>
    Public Function Prn2Invoice(ByRef sp1 As IO.Ports.SerialPort, ByRef formx As Form, ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable,
                                ByRef cnPrint As String, ByRef prPrintStr As String, ByVal bolPos As Boolean) As Integer
        Try
            Dim r As DataRow = tbx.Rows(0), intPage As Integer = 1
            cnPrint = ""
            Iv2_Write(cnPrint, PrnStr(24, If(PuC109 = "B", PuC72, r("公司名稱") & ""), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, fw("統一編號:") & If(PuC109 = "B", PuC37, r("公司統編") & ""), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, r("發票時間") & "", False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, r("發票抬頭") & "", False), sp1)
            If Trim(r("統一編號") & "") <> "" Then Iv2_Write(cnPrint, PrnStr(24, fw("統一編號:") & r("統一編號"), False), sp1)
            Iv2_Write(cnPrint, PrnStr(24, fw("單號:") & r("A01"), False), sp1)
            Iv2_Write(cnPrint, ReStr("-", 24), sp1)
            For Each t As DataTable In {tby, tbz}
                For Each d As DataRow In t.Rows
                    If Fun_App10.Trim(d("項目名稱")) = "" Then Continue For
                    Dim q As Double = CDBL_X(d("數量")), amt As Double = CDBL_X(d("金額"))
                    Iv2_Write(cnPrint, PrnStr(24, Fun_App10.Trim(d("項目名稱")), False), sp1)
                    Iv2_Write(cnPrint, PrnStr(12, FormatRound(If(q = 0, 0, amt / q), True, False), True) & PrnStr(5, "*" & FormatRound(q, True, False), True) &
                              PrnStr(7, FormatRound(amt, True, False), True), sp1)
                Next
            Next
            Prn2InvoiceEnd(sp1, formx, tbx, cnPrint, intPage, bolPos)
            prPrintStr = cnPrint
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function
End Module
