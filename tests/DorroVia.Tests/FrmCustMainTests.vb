' Two tests drive the customer console through its own handlers. The first runs the form's OnLoad,
' moves the marketing panel onto a shown host, and clicks its link and then its close button. The
' second puts one sale into mydt3 and lists it with subShowRP3. It then clicks the sale-number
' link in the repeater while a timer reads the sale id of any frmDailySale that is open.
Imports Xunit
Imports DorroVia

' The customer console frmCustMain: the marketing panel of the listed customers opens and closes, a listed sale's number opens that sale; run through the form's own controls, no database is needed.
Public Class FrmCustMainTests
    <Fact>
    Public Sub Marketing_panel_opens_under_its_link_and_X_closes_it()
        Using f As New frmCustMain, host As New Form, closer As New DialogCloser
            GetType(Form).GetMethod("OnLoad", Flags).Invoke(f, New Object() {EventArgs.Empty})
            Dim pan As Panel = Ctl(Of Panel)(f, "Panel2")
            ' A control reports Visible as True only when its parents are shown, so the panel is
            ' moved onto a shown host form; on the unshown console it could never read as opened.
            host.Controls.Add(pan) : host.Show()
            ClickLink(f, "LinkLabCustMsg")
            Assert.True(pan.Visible)
            CType(pan.Controls.Find("Button13", True)(0), Button).PerformClick()
            Assert.False(pan.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_number_of_a_listed_sale_opens_that_sale()
        Using f As New frmCustMain, closer As New DialogCloser(1000)
            f.Show()
            Dim sales As DataTable = Lines("cuid", "whid", "銷售日期", "服務小計", "商品小計", "處理序", "銷售單號", "售後處理", "s備註")
            sales.Rows.Add("C001", "W1", "2026/12/01", "0", "100", "1", "S0001", "", "")
            f.GetType().GetField("mydt3", Flags).SetValue(f, sales)
            Run(f, "subShowRP3", "C001", "")
            Application.DoEvents()
            Dim opened As String = Nothing, link As Control = f.DataRepeater3.CurrentItem.Controls("LKPID_A")
            ' The timer ticks inside any message loop the opened sale screen runs, so the screen's
            ' sale id is read while it is still open.
            Using look As New Timer With {.Interval = 100}
                AddHandler look.Tick, Sub()
                                          For Each d As frmDailySale In Application.OpenForms.OfType(Of frmDailySale)()
                                              opened = CStr(Field(d, "PriByByDailySaleID"))
                                          Next
                                      End Sub
                look.Start()
                ' A window error left by an earlier test's disposed form would otherwise end the whole message loop (Application.Exit).
                Dim ignore As Threading.ThreadExceptionEventHandler = Sub(o, ev)
                                                                      End Sub
                AddHandler Application.ThreadException, ignore
                Try
                    ' OnMouseDown and then OnClick are raised on the link, in the order a real
                    ' left click produces them.
                    GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(link, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                    GetType(Control).GetMethod("OnClick", Flags).Invoke(link, New Object() {EventArgs.Empty})
                Finally
                    RemoveHandler Application.ThreadException, ignore
                End Try
            End Using
            Assert.Equal("S0001", opened)
        End Using
    End Sub
End Class
