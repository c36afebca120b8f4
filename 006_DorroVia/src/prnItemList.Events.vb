' Shows one item's stock at each site in a grid and opens detail forms from it. Load fills the
' site, store, site-type and month lists, restores the saved month count (ini key "31") and draws
' the grid. Entering an item, by Enter or the picker, loads its prices through setItemCost and
' redraws through ShowGrid; changing the months, store or site type redraws too. Button cells in
' the grid open the site's sales, movements, open orders or purchases. The single frmItemWH_a
' price window is reused while this form is open and disposed when it closes.
Partial Public Class prnItemList
    ' The item's stock at each site (the grid, as prnItemListP shows it) beside the reports that Button1 runs (rb庫存 ..).

    Private Sub prnItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        ' When bolTLCler is set, the item name label starts empty.
        If bolTLCler Then TL.Text = ""
        Try
            ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, LabWarehouse)
            ' A blank prWhID falls back to the user's own site PuWarehouse.
            ComboWarehouse.SelectedValue = If(Trim(prWhID & "") = "", PuWarehouse, prWhID)
            ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "AddSpace")
            ComboLists(ComboInvWHType, "select distinct C13 as cNo,C13 as cText from TBA106 where C13<>''", "AddSpace")
            ComboListsNotDB(ComboSales, {"1", "2", "3", "6", "12", "24"}, {fw("1 個月"), fw("2 個月"), fw("3 個月"), fw("6 個月"), fw("12 個月"), fw("24 個月")})
            Dim s As String = ""
            ini_read("31", s)
            ' A saved count that is 0, not a number, or above 24 falls back to 3 months. For
            ' example, "6" restores 6 months, while "36" gives 3.
            If CDBL_X(s) = 0 OrElse CDBL_X(s) > 24 Then ComboSales.SelectedValue = "3" Else ComboSales.SelectedValue = s.Trim
            txtDay1.Text = FormatDay(Cdays(), "yyyy/MM/01")
            TxtDay.Text = Cdays()
            For Each c As Control In {TxtItem, ComboWarehouse, ComboSales, ComboStore, ComboInvWHType}
                c.BackColor = UnLockColor
            Next
            txtDay1.BackColor = SelectColor : TxtDay.BackColor = SelectColor
            ' Applies the enabled states for whichever report option starts checked before the
            ' grid is first drawn.
            rb庫存_CheckedChanged(Nothing, EventArgs.Empty)
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub prnItemList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmItemWH_a.Dispose()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The item's stock (TBB005) at each site of the type ComboInvWHType, its sales in the last ComboSales months (of store
    ''' ComboStore), open orders and purchases, and the transfer requests (TBB109 C07 0) still to come in and to go out;
    ''' sites where all are 0 are left out.
    ''' </summary>
    Private Sub ShowGrid()
        DataGridView1.Visible = TxtItem.Text.Trim <> ""
        If TxtItem.Text.Trim = "" Then Exit Sub
        Dim d1 As String = "", d2 As String = ""
        Try
            ' The sales period d1..d2 comes from month_between over the chosen month count counted
            ' back from Cdays. It is also shown in lblSMonth and lblEMonth.
            month_between(Cdays(), CInt(CDBL_X(ComboSales.SelectedValue)), d1, d2, True)
            lblSMonth.Text = d1 : lblEMonth.Text = d2
            ' The values are added in the same order as the ? marks appear in the SQL: d1, d2, the
            ' store only when one is chosen, the item code, and then the site type only when one
            ' is chosen.
            Dim v As New List(Of Object) From {d1, d2}
            Dim store As String = Trim(ComboStore.SelectedValue & "")
            If store <> "" Then v.Add(store)
            ' Template for transfer requests with d.C07 '0' carrying this item. {0} becomes C03 to
            ' total what comes in to the site, or C02 to total what goes out.
            Dim tf As String = "(select " & Ft_IIF_Isnull("sum(e.C02)", "0") & " from TBB109 d inner join TBB110 e on d.A01=e.A01 where d.C07='0' and e.C01=b.A01 and d.{0}=a.A01)"
            Dim sql As String = "select a.A01,a.C01 as 據點,(select " & Ft_IIF_Isnull("sum(x.C02)", "0") & " from TBB011 x inner join TBB009 y on x.A01=y.A01" &
                " where y.C01 between ? and ? and x.C01=b.A01 and y.C43=a.A01" & If(store <> "", " and y.A02=?", "") & ") as SNum," &
                "b.C01 as 庫存量,b.C03 as 訂單未出,b.C04 as 採購未到,b.A01 as ItemCode," & String.Format(tf, "C03") & " as tf_inQy," & String.Format(tf, "C02") & " as tf_outQy" &
                " from TBA106 a inner join TBB005 b on a.A01=b.A03 where b.A01=?"
            v.Add(TxtItem.Text.Trim)
            If Trim(ComboInvWHType.SelectedValue & "") <> "" Then sql &= " and a.C13=?" : v.Add(ComboInvWHType.SelectedValue & "")
            ' When PuC109 is "B", the grid lists only that one fixed site.
            If PuC109 = "B" Then sql &= " and a.A01='10010'"
            Dim tb As DataTable = SqlTableP(AdoConn1, sql & " order by a.A01", v.ToArray)
            ' Keeps only sites with some non-zero figure. ToTable copies just those rows, so the
            ' grid is bound to the filtered set and not to the full view.
            tb.DefaultView.RowFilter = "(庫存量<>0 or 訂單未出<>0 or 採購未到<>0 or SNum<>0 or tf_inQy<>0 or tf_outQy<>0)"
            ' With no generated columns, only the columns designed on the grid appear.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.DataSource = tb.DefaultView.ToTable
            ' The header reads, for example, "3個月" over "銷量" when 3 months is chosen.
            SNum.HeaderText = ComboSales.SelectedValue & fw("個月") & strNewLine & fw("銷量")
            ' The open-order and open-purchase columns show only when PuC26 or PuC704,
            ' respectively, is "A".
            C03.Visible = PuC26 = "A"
            C04.Visible = PuC704 = "A"
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ComboSales_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboSales.SelectionChangeCommitted
        ini_write("31", ComboSales.SelectedValue.ToString)
        ShowGrid()
    End Sub

    Private Sub ComboStore_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboStore.SelectionChangeCommitted, ComboInvWHType.SelectionChangeCommitted
        ShowGrid()
    End Sub

    ''' <summary>Only figures that are not 0 stay buttons (as prnItemListP).</summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Runs after every rebind. A zero in SNum, C01, C03 or C04 gets a text cell in place of
        ' its button, so only non-zero figures can be clicked.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            For Each c As String In {"SNum", "C01", "C03", "C04"}
                If CDBL_X(DataGridView1.Rows(i).Cells(c).Value & "") = 0 Then DataGridView1(c, i) = New DataGridViewTextBoxCell()
            Next
        Next
    End Sub

    ''' <summary>The site's sales (prnSalesPumping), stock movements (prnItemList3), open orders or open purchases of the item.</summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Header clicks (row -1), rows without a site, and zero cells open nothing.
        If e.RowIndex < 0 Then Exit Sub
        Dim wh As String = DataGridView1.Rows(e.RowIndex).Cells(ColWhID).Value & ""
        Dim col As String = DataGridView1.Columns(e.ColumnIndex).Name
        ' Every branch below gives the detail form this form as its Owner and passes the site code
        ' to it.
        If wh.Trim = "" OrElse CDBL_X(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "") = 0 Then Exit Sub
        Select Case col
            Case "SNum"
                Dim f As New prnSalesPumping With {.Owner = Me}
                f.ShowDialog()
            Case "C01"
                Dim f As New prnItemList3 With {.Owner = Me}
                f.TL.Text = TL.Text
                f.gHelp(TxtItem.Text.Trim, wh.Trim, "0")
            Case "C03"
                Dim f As New prnItemOrderDetial With {.Owner = Me, .hw1 = wh.Trim}
                f.gHelp("", TxtItem.Text.Trim, wh.Trim, "", "", "", "", "", "A")
            Case "C04"
                Dim f As New prnPurDiff With {.Owner = Me, .hw1 = wh.Trim}
                f.ShowDialog()
        End Select
    End Sub

    ''' <summary>The site's own sale price (TBA011WH), when it has one, beside the staff price.</summary>
    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Guards against a row index outside the grid, such as a header or a row no longer bound.
        If e.RowIndex < 0 OrElse e.RowIndex >= DataGridView1.Rows.Count Then Exit Sub
        Dim p As String = SqlValueP(AdoConn1, "select C01 from TBA011WH where A01=? and A02=?", TxtItem.Text.Trim, DataGridView1.Rows(e.RowIndex).Cells(ColWhID).Value & "")
        ' Val of a blank or missing price is 0, so the label changes only for a site that has a
        ' price of its own.
        If Val(p) <> 0 Then lblPrice.Text = fw("據點售價 : ") & FormatRound(p, False, False)
    End Sub

    Private Sub TxtItem_DoubleClick(sender As Object, e As EventArgs) Handles TxtItem.DoubleClick
        Dim aRet() As String = Nothing, aSel() As String = Nothing, ok As Boolean, tb As DataTable = Nothing
        itemqryhead(aRet, aSel, ok, tb, Me, "", "", False)
        ' A cancelled pick or an empty code leaves the current item unchanged.
        If Not ok OrElse aRet(1) & "" = "" Then Exit Sub
        TxtItem.Text = aRet(1)
        setItemCost(TxtItem.Text)
        ShowGrid()
    End Sub

    Private Sub TxtItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtItem.KeyUp
        ' Typing alone runs no query; only Enter with a non-empty code loads prices and redraws
        ' the grid.
        If e.KeyCode <> Keys.Enter OrElse TxtItem.Text.Trim = "" Then Exit Sub
        setItemCost(TxtItem.Text)
        ShowGrid()
    End Sub

    Private Sub TxtItem_TextChanged(sender As Object, e As EventArgs) Handles TxtItem.TextChanged
        ' Clearing the code also clears the name and the site price and hides the grid, so no
        ' stale figures of the last item stay visible.
        If TxtItem.Text.Trim <> "" Then Exit Sub
        TL.Text = "" : lblPrice.Text = ""
        DataGridView1.Visible = False
    End Sub

    Private Sub TxtDay_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay.DoubleClick, txtDay1.DoubleClick
        Dim t As TextBox = sender
        ' The date pickers respect Enabled, which rb庫存_CheckedChanged turns on only for the cost
        ' record.
        If t.Enabled Then t.Text = ShowHelp.SelectDate(t.Text, "", False, False, False)
    End Sub

    ''' <summary>「~ 今日」: the period ends today.</summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        If TxtDay.Enabled Then TxtDay.Text = Cdays()
    End Sub

    ''' <summary>The dates count for the cost record only; the site for the stock record.</summary>
    Private Sub rb庫存_CheckedChanged(sender As Object, e As EventArgs) Handles rb庫存.CheckedChanged, rb成本.CheckedChanged, rb廠商.CheckedChanged, rbinout.CheckedChanged, rb備貨.CheckedChanged
        ' The event is handled for all five options, so each switch resets both the date controls
        ' and the site list.
        For Each c As Control In {txtDay1, TxtDay, Label9, Label2, Label5}
            c.Enabled = rb成本.Checked
        Next
        ComboWarehouse.Enabled = rb庫存.Checked
    End Sub

    ''' <summary>The item's name links to the web page in its remarks (as prnItemListP).</summary>
    Private Sub TL_Click(sender As Object, e As EventArgs) Handles TL.Click
        ' The first remark that holds an http or https address is opened; the second remark is
        ' checked only when the first has none.
        For Each s As String In {Labelps1.Text, Labelps2.Text}
            If InStr_fw(s, "http://") <> 0 OrElse InStr_fw(s, "https://") <> 0 Then GetWeb(s, False) : Exit Sub
        Next
    End Sub

    ''' <summary>商品代碼 / 管理: the item's card (frmItem reads the code from TxtItem).</summary>
    Private Sub LKItem_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKItem.LinkClicked, LKB1.LinkClicked
        If TxtItem.Text.Trim = "" Then Exit Sub
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
        ' Prices are reloaded after the card closes, in case they were changed there.
        setItemCost(TxtItem.Text)
    End Sub

    ''' <summary>售價: the item's prices at each site (frmItemWHALL).</summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' A second click while the price window is open does nothing; the same window instance is
        ' reused and is disposed in FormClosed.
        If TxtItem.Text.Trim = "" OrElse frmItemWH_a.Visible Then Exit Sub
        Dim tb As DataTable = SqlTableP(AdoConn1, "select C01,C04,C06,C09 from TBA011 where A01=?", TxtItem.Text.Trim)
        If tb.Rows.Count = 0 Then Exit Sub
        frmItemWH_a.Owner = Me
        frmItemWH_a.gHelp(TxtItem.Text.Trim, tb.Rows(0)("C01") & "", tb.Rows(0)("C09") & "", tb.Rows(0)("C06") & "", tb.Rows(0)("C04") & "")
        frmItemWH_a.Show()
    End Sub

    ''' <summary>加工: how many of the item its parts make at each site (prnItemListP for a combined item).</summary>
    Private Sub Linkbly_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linkbly.LinkClicked
        If TxtItem.Text.Trim = "" Then Exit Sub
        Dim f As New prnItemListP With {.Owner = Me}
        f.gHelp(TxtItem.Text.Trim, pubSelect, True)
        f.ShowDialog()
    End Sub

    Private Sub LKS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKS.LinkClicked
        If TxtItem.Text.Trim <> "" Then subPrn廠商進價()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

End Class
