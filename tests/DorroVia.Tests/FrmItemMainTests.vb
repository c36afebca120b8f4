Imports Xunit
Imports DorroVia

' The item console frmItemMain: its day range; run through the form's own controls, no database is needed.
Public Class FrmItemMainTests
    <Fact>
    Public Sub Item_console_takes_a_day_range_and_closes_its_box()
        Using f As New frmItemMain
            Ctl(Of TextBox)(f, "txtD1").Text = "7"
            Ctl(Of TextBox)(f, "txtD2").Text = "30"
            f.GetType().GetMethod("btnOut2_Click", Flags).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Contains("7~30", Ctl(Of LinkLabel)(f, "LinkLabelDAY").Text)
        End Using
    End Sub
End Class
