Imports Xunit
Imports DorroVia

' Handlers written for frmCustOrder's purchase panel (wave 3, issue 7), run through the form's own controls; no database is needed.
Public Class Wave3Y1Tests
    <Fact>
    Public Sub Add_to_purchase_opens_the_panel_for_a_saved_order_only_and_X_closes_it()
        Using f As New frmCustOrder, host As New Form
            Dim pan As Control = f.Controls.Find("PanOut2", True)(0)
            host.Controls.Add(pan) : host.Show()
            Dim strip As ToolStrip = CType(f.Controls.Find("ToolStrip1", True)(0), ToolStrip)
            Dim btn As ToolStripItem = strip.Items("ToolStripButton1")
            Dim click As Reflection.MethodInfo = GetType(ToolStripItem).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            click.Invoke(btn, New Object() {EventArgs.Empty})
            Assert.False(pan.Visible)
            f.Controls.Find("TxtA01", True)(0).Text = "A0001"
            click.Invoke(btn, New Object() {EventArgs.Empty})
            Assert.True(pan.Visible)
            CType(pan.Controls("Button5"), Button).PerformClick()
            Assert.False(pan.Visible)
        End Using
    End Sub
End Class
