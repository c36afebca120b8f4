' Builds frmQuotationToOD1's mydt with four sales, then checks that LinkLabel1 ticks only the
' sales still unpaid without a receipt, that lblSumM shows how many were ticked, and that
' LinkLabel2 clears every tick.
Imports Xunit
Imports DorroVia

' The Shopee wallet reconciliation frmQuotationToOD1: selecting the sales still unpaid; run through the form's own controls, no database is needed.
Public Class FrmQuotationToOD1Tests
    <Fact>
    Public Sub Select_all_ticks_only_sales_still_unpaid_without_a_receipt_and_cancel_clears()
        Using f As New frmQuotationToOD1
            Dim dt As DataTable = f.GetType().GetField("mydt", Flags).GetValue(f)
            For Each c As String In {"SValue", "EZ銷售單號", "EZ收款單"}
                dt.Columns.Add(c)
            Next
            dt.Columns.Add("未收款金額", GetType(Double)) : dt.Columns.Add("錢包入帳金額", GetType(Double))
            ' Only S1 qualifies: S2 already has receipt R9, S3 has nothing unpaid, and the last
            ' row has no sale number.
            dt.Rows.Add("", "S1", "", 400, 380)
            dt.Rows.Add("", "S2", "R9", 400, 380)
            dt.Rows.Add("", "S3", "", 0, 100)
            dt.Rows.Add("", "", "", 50, 50)
            ClickLink(f, "LinkLabel1")
            Assert.Equal({"V", "", "", ""}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("SValue") & "").ToArray)
            ' The one ticked row gives a count of 1 after the label's own prefix.
            Assert.Contains(Fun_frmAuto.fw("選取筆數:") & "1", f.Controls.Find("lblSumM", True)(0).Text)
            ClickLink(f, "LinkLabel2")
            Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", r("SValue") & ""))
        End Using
    End Sub
End Class
