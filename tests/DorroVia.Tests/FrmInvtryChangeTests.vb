Imports Xunit
Imports DorroVia

' The stock adjustment frmInvtryChange: an adjustment typed as a change; run through the form's own controls and table, no database is needed.
Public Class FrmInvtryChangeTests
    <Fact>
    Public Sub Adjustment_typed_as_change_posts_the_quantity_and_its_amount_at_cost()
        Using f As New frmInvtryChange
            Dim dt As New DataTable
            For Each c As String In {"G1D", "C01", "C01Name", "Unit"}
                dt.Columns.Add(c)
            Next
            For Each c As String In {"C02", "C03", "C04", "C06"}
                dt.Columns.Add(c, GetType(Double))
            Next
            dt.Rows.Add("DL", "I1", "Item 1", "", 0, 10, 5, 0)
            dt.Rows.Add("DL", "I2", "Item 2", "", 0, 3, -2, 0)
            dt.Rows.Add(dt.NewRow)
            f.GetType().GetField("mydt2", Flags).SetValue(f, dt)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(1))
            CType(f.Controls.Find("rbC03a", True)(0), RadioButton).Checked = False
            Assert.Equal({5.0, -2.0}, {CDbl(dt.Rows(0)("C02")), CDbl(dt.Rows(1)("C02"))})
            Assert.Equal(44.0, Fun_App.CDBL_X(CType(f.Controls.Find("TxtC10", True)(0), TextBox).Text))
        End Using
    End Sub
End Class
