' Offers two expenses to frmOtherData, ticks only the second, and checks that pri_Take replaces
' the receipt's rows with the ticked one, keeping the receipt's own keys and source.
Imports Xunit
Imports DorroVia

' The receipt's other expenses frmOtherData: the ticked expenses become the receipt's TBB014T rows, numbered again.
Public Class FrmOtherDataTests
    <Fact>
    Public Sub Ticked_expenses_replace_the_receipt_rows_numbered_from_one()
        Using f As New frmOtherData
            Dim offer As DataTable = Lines("單號", "日期", "廠商", "備註", "金額")
            offer.Rows.Add("E1", "2026/12/01", "V1", "", "100")
            offer.Rows.Add("E2", "2026/12/02", "V2", "", "40.5")
            Run(f, "ShowRows", offer)
            ' The CK tick is set after ShowRows has shown the offer; E1, which the receipt already
            ' held, is left unticked.
            offer.Rows(1)("CK") = True
            Dim dt As DataTable = Lines("A01", "A02", "A03", "C01", "C02", "C06")
            dt.Rows.Add("R9", "A", "1", "E1", "100", "TBB167")
            ' E1's row goes; the one row left keeps R9, A and TBB167, takes E2 and its 40.5, and
            ' its A03 is 1 again.
            Run(f, "pri_Take", dt, "R9")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal({"R9", "A", "1", "E2", "40.5", "TBB167"}, dt.Rows(0).ItemArray.Select(Function(x) x.ToString))
        End Using
    End Sub
End Class
