Imports Xunit
Imports DorroVia

' The order screen frmCustOrder: its discount, deposit, purchase panel, the query of its item lines and its 傳 link; run through the form's own controls, no database is needed.
Public Class FrmCustOrderTests
    <Fact>
    Public Sub Order_discount_left_positive_turns_negative_and_lowers_the_total()
        Using f As New frmCustOrder
            Dim c35 As TextBox = CType(f.Controls.Find("TxtC35", True)(0), TextBox)
            c35.Text = "30"
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c35, New Object() {EventArgs.Empty})
            Assert.Equal("-30", c35.Text)
            Assert.Equal(-30.0, Fun_App.CDBL_X(CType(f.Controls.Find("TxtC15", True)(0), TextBox).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Deposit_link_takes_the_whole_total_and_gives_it_back()
        Using f As New frmCustOrder
            Dim box = Function(n As String) CType(f.Controls.Find(n, True)(0), TextBox)
            box("TxtC15").Text = "500" : box("Txttax3").Text = "500"
            Dim link As LinkLabel = CType(f.Controls.Find("LinkLabel46", True)(0), LinkLabel)
            Dim click As Reflection.MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            click.Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Assert.Equal(500.0, Fun_App.CDBL_X(box("txtC46").Text))
            Assert.Equal(0.0, Fun_App.CDBL_X(box("txtC46P").Text))
            click.Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Assert.Equal(0.0, Fun_App.CDBL_X(box("txtC46").Text))
            Assert.Equal(500.0, Fun_App.CDBL_X(box("txtC46P").Text))
        End Using
    End Sub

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

    ''' <summary>The item lines of an order and of a repair (frmCustOrder.ItemLinesSql), as the grids read them by position.</summary>
    <Fact>
    Public Sub Item_lines_come_in_the_grid_column_order_sorted_by_line_number()
        Dim sql As String = frmCustOrder.ItemLinesSql("W1")
        Dim head As String = sql.Substring("select ".Length, sql.IndexOf(" from ") - "select ".Length)
        Dim cols As New List(Of String), depth As Integer = 0, start As Integer = 0
        For i As Integer = 0 To head.Length - 1
            If head(i) = "("c Then depth += 1
            If head(i) = ")"c Then depth -= 1
            If head(i) = ","c AndAlso depth = 0 Then cols.Add(head.Substring(start, i - start)) : start = i + 1
        Next
        cols.Add(head.Substring(start))
        Dim name = Function(i As Integer) cols(i).Trim.Split(" "c, "."c).Last
        Assert.Equal({"inv", "pur", "ord", "A03", "C01Name"}, {name(frmCustOrder.ItemColINV), name(frmCustOrder.ItemColPur), name(frmCustOrder.ItemColOrd), name(frmCustOrder.ItemColA03), name(frmCustOrder.ItemColC01Name)})
        ' The last column, the location that UnLocks locks while the order is changed.
        Assert.Equal(frmCustOrder.ItemColLoca + 1, cols.Count) : Assert.Equal("Loca", name(frmCustOrder.ItemColLoca))
        Assert.Equal("A03", name(CInt(sql.Split(" "c).Last) - 1))
        Dim repair As String = frmCustOrder.ItemLinesSql("W1", "TBB181")
        Assert.Contains("TBB181GS", repair) : Assert.DoesNotContain("TBB011", repair)
    End Sub

    ' 簡訊通知 (frmDSSendMsgX, from the order, lease and repair screens): the message goes to the orders' mobiles through the
    ' program's SMS routine, which stops at the SMS host here; orders without a mobile send nothing.
    <Fact>
    Public Sub Sms_notice_goes_to_the_mobiles_through_the_sms_host()
        Dim keep As String = Fun_Days.PuServer_SER
        Fun_Days.PuServer_SER = "np:localhost"
        Try
            Dim dt As DataTable = Lines("A01", "C40", "C50")
            dt.Rows.Add("L001", "", "")
            Using closer As New DialogCloser
                Assert.False(New frmDSSendMsgX().gHelp("", "貨已寄出", dt, False, True, 1))
                dt.Rows.Add("L002", "", "0912345678")
                Assert.False(New frmDSSendMsgX().gHelp("", "貨已寄出", dt, False, True, 1))
                Assert.Equal({"無資料可供發送簡訊。", "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"}, closer.Seen)
            End Using
        Finally
            Fun_Days.PuServer_SER = keep
        End Try
    End Sub

    <Fact>
    Public Sub Voucher_link_of_an_order_without_vouchers_lists_none()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Dim shown As Integer = -1
        Try
            Using f As New frmCustOrder
                f.myRS.DataSource = ShownDialog.Rows({"A01"}, {"O001"})
                Box(f, "TxtA01").Text = "O001"
                ' No voucher can be read for the order (the database is absent): the list is empty, not the order's kind letter.
                ShownDialog.OnShown(Of frmSummons)(
                    Sub(d)
                        shown = Ctl(Of DataGridView)(d, "DataGridView1").Rows.Count
                        d.Close()
                    End Sub)
                ClickLink(f, "Linksummons")
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
        Assert.Equal(0, shown)
    End Sub
End Class
