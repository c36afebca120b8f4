Imports Xunit
Imports DorroVia

' The batch item change frmItemAddBatch_EZ: ticking every row; run through the form's own controls and table, no database is needed.
Public Class FrmItemAddBatch_EZTests
    <Fact>
    Public Sub Batch_item_change_ticks_every_row()
        Using f As New frmItemAddBatch_EZ
            f.mydt.Columns.Add("CK", GetType(Integer)) : f.mydt.Columns.Add("A01")
            f.mydt.Rows.Add(0, "P1") : f.mydt.Rows.Add(0, "P2")
            Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
            Assert.True(f.mydt.Rows.Cast(Of DataRow).All(Function(r) CInt(r("CK")) = 1))
        End Using
    End Sub
End Class
