Imports Xunit
Imports DorroVia

' The other-income slip frmOtherDS1: a slip given up while typing; run through the form's own controls and buttons, no database is needed.
Public Class FrmOtherDS1Tests
    <Fact>
    Public Sub Cancel_drops_the_typed_slip_and_locks_the_fields_again()
        Using f As New frmOtherDS1, closer As New DialogCloser
            Handler(f, "frmOtherDS1_Load", EventArgs.Empty)
            Dim bar As ToolStrip = Ctl(Of ToolStrip)(f, "ToolStrip1")
            bar.Items("cmdAdd").PerformClick()
            Ctl(Of TextBox)(f, "TxtC03").Text = "rent"
            bar.Items("cmdCancel").PerformClick()
            Assert.Equal(0S, CShort(Field(Field(f, "mySlip"), "myDataFlag")))
            Assert.Equal("", Ctl(Of TextBox)(f, "TxtC03").Text)
            Assert.True(Ctl(Of TextBox)(f, "TxtC03").ReadOnly)
            Assert.True(Ctl(Of DataGridView)(f, "DataGridView1").ReadOnly)
        End Using
    End Sub
End Class
