' Switches the customer order form between a locked viewing state and an editable state, and loads
' the order's service lines into the first grid. Locks and UnLocks set colours, ReadOnly/Enabled
' flags and link visibility on the same header fields and both grids, so a field added to one
' usually needs a matching line in the other. Both read the shared PuC settings strings and
' myDataFlag to decide which optional controls and columns appear. The LinkTax3 handler flips
' PuC21 between tax-included and tax-added totals and recalculates through SamMoney. ShowGrid
' fills the three grids, then totals the first two into their headers.
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec
Imports Ionic.Zip
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frmCustOrder
    Inherits Form

    ''' <summary>
    ''' Puts the form into view mode: every header field gets LockColor and becomes read-only or
    ''' disabled, the grids become read-only with column 0 hidden, and the edit links are replaced
    ''' by view-mode links.
    ''' </summary>
    Private Sub Locks()
        panC705.Visible = False
        TxtA01.BackColor = LockColor
        ComboA02.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor
        txtPS.BackColor = LockColor
        txtPS1.BackColor = LockColor
        TxtC04.BackColor = LockColor
        TxtC05.BackColor = LockColor
        ComboC05.BackColor = LockColor
        TxtC10.BackColor = LockColor
        TxtC11.BackColor = LockColor
        TxtC12.BackColor = LockColor
        TxtC13.BackColor = LockColor
        TxtC14.BackColor = LockColor
        TxtC15.BackColor = LockColor
        txtC46P.BackColor = LockColor
        Txttax1.BackColor = LockColor
        Txttax3.BackColor = LockColor
        Txttax2.BackColor = LockColor
        TxtC24.BackColor = LockColor
        TxtC25.BackColor = LockColor
        TxtC26.BackColor = LockColor
        TxtC35.BackColor = LockColor
        TxtC36.BackColor = LockColor
        TxtC37.BackColor = LockColor
        TxtC38.BackColor = LockColor
        TxtC39.BackColor = LockColor
        TxtC40.BackColor = LockColor
        TxtC41.BackColor = LockColor
        txtC42.BackColor = LockColor
        ComboC45.BackColor = LockColor
        txtC46.BackColor = LockColor
        TxtC49.BackColor = LockColor
        TxtC50.BackColor = LockColor
        TxtC51.BackColor = LockColor
        ComboC52.BackColor = LockColor
        TxtC59.BackColor = LockColor
        TxtC60.BackColor = LockColor
        TxtC62.BackColor = LockColor
        ComboC63.BackColor = LockColor
        txtC68.BackColor = LockColor
        txtC69.BackColor = LockColor
        txtC70.BackColor = LockColor
        txtC73.BackColor = LockColor
        txtC72.BackColor = LockColor
        TxtC77.BackColor = LockColor
        TxtIn.BackColor = LockColor
        TxtIn.TabStop = False
        TxtA01.ReadOnly = True
        ComboA02.Enabled = False
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True
        txtPS.ReadOnly = True
        txtPS1.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtC05.ReadOnly = True
        ComboC05.Enabled = False
        TxtC10.ReadOnly = True
        TxtC11.ReadOnly = True
        TxtC12.ReadOnly = True
        TxtC13.ReadOnly = True
        TxtC14.ReadOnly = True
        TxtC15.ReadOnly = True
        txtC46P.ReadOnly = True
        Txttax1.ReadOnly = True
        Txttax3.ReadOnly = True
        Txttax2.ReadOnly = True
        TxtC24.ReadOnly = True
        TxtC25.ReadOnly = True
        TxtC26.ReadOnly = True
        TxtC35.ReadOnly = True
        TxtC36.ReadOnly = True
        TxtC37.ReadOnly = True
        TxtC38.ReadOnly = True
        TxtC39.ReadOnly = True
        TxtC40.ReadOnly = True
        TxtC41.ReadOnly = True
        txtC42.ReadOnly = True
        ComboC45.Enabled = False
        txtC46.ReadOnly = True
        TxtC49.ReadOnly = True
        TxtC50.ReadOnly = True
        TxtC51.ReadOnly = True
        ComboC52.Enabled = False
        TxtC59.ReadOnly = True
        TxtC60.ReadOnly = True
        TxtC62.ReadOnly = True
        ComboC63.Enabled = False
        txtC68.ReadOnly = True
        txtC69.ReadOnly = True
        txtC70.ReadOnly = True
        txtC73.ReadOnly = True
        txtC72.ReadOnly = True
        TxtC77.ReadOnly = True
        LabC37.Enabled = False
        TxtIn.ReadOnly = True

        TxtC05.Visible = True
        ComboC05.Visible = False
        TxtC04L1.Visible = True
        TxtC04L.Visible = False
        linkP.Enabled = False

        ' The C60 label works as a link only when TxtC60 already holds text; UnLocks always turns
        ' it back off.
        If TxtC60.Text.Trim = "" Then
            ch_label_link(LabelC60, linkC60, False)
        Else
            ch_label_link(LabelC60, linkC60, True)
        End If
        LabEditEND.Visible = True
        linkC59.Enabled = False
        ' In view mode LinkTax2 is hidden in both branches; only the plain label appears, and only
        ' when PuC19 is "A".
        If PuC19 = "A" Then
            Labeltax2.Visible = True
            LinkTax2.Visible = False
        Else
            Labeltax2.Visible = False
            LinkTax2.Visible = False
        End If
        LinkLabel46.Visible = False
        Label46.Visible = True

        TL.Visible = False
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        DataGridView1.Columns(0).Visible = False
        ' leDaBiCo_dg2 is cleared while DataGridView2 is reconfigured and restored in Finally even
        ' if a call throws, for example when the grid has no columns yet; the exception itself is
        ' swallowed.
        Try
            leDaBiCo_dg2 = False
            DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
            DataGridView2.ReadOnly = True
            DataGridView2.ClearSelection()
            DataGridView2.Columns(0).Visible = False
        Catch ex As Exception

        Finally
            leDaBiCo_dg2 = True

        End Try
        ' Column 20 of grid 1 and the ItemColFlag column of grid 2 are shown together, only when
        ' PuC156 is "A".
        If PuC156 = "A" Then
            DataGridView1.Columns(20).Visible = True
            DataGridView2.Columns(ItemColFlag).Visible = True
        Else
            DataGridView1.Columns(20).Visible = False
            DataGridView2.Columns(ItemColFlag).Visible = False
        End If

        If PuC778 = "A" Then
            DataGridView1.Columns(22).Visible = False
        Else
            DataGridView1.Columns(22).Visible = False
        End If

        TxtIn.Text = ""
        CheckBox2.Enabled = False
        ' PuC836 "B" shows the single other-payment link; any other value shows the payment
        ' request (請款單) and petty cash (零用金) links instead.
        If PuC836 = "B" Then
            Link_請款單.Visible = False
            Link_零用金.Visible = False
            LinkOterPay.Visible = True
        Else
            Link_請款單.Visible = True
            Link_零用金.Visible = True
            LinkOterPay.Visible = False
        End If
        LinkLabel3.Visible = False
        LinkTax3.Visible = False
        Linksummons.Visible = True
        LinkLabC90.Enabled = False
        LabelPAYC90.Enabled = True
        LinkLab_IN_doc.Visible = True

    End Sub

    ''' <summary>
    ''' Puts the form into edit mode; SelectColor marks the fields given focus styling, UnLockColor
    ''' the other editable ones.
    ''' </summary>
    Private Sub UnLocks()
        lblLate.Text = ""
        TxtC04Card.BackColor = UnLockColor
        ' PuC705 "A" means no card entry: the card panel is hidden and input starts at TxtC01. B,
        ' C and D label the card button as barcode, chip or proximity card with F3; any other
        ' value keeps the label's current text.
        If PuC705 = "A" Then
            panC705.Visible = False
            lKC705C.Visible = False
            TxtC01.Focus()
        Else
            Dim ss As String = PuC705
            Select Case ss
                Case "B"
                    lKC705C.Text = fw("條碼卡(F3)")
                Case "C"
                    lKC705C.Text = fw("晶片卡(F3)")
                Case "D"
                    lKC705C.Text = fw("感應卡(F3)")
            End Select

            panC705.Visible = True
            lKC705C.Visible = True
            lKC705C.Focus()
        End If
        ' The order-number combo becomes editable only when myDataFlag is 1.
        If myDataFlag = 1 Then
            ComboA02.BackColor = UnLockColor
            ComboA02.TabStop = True
            ComboA02.Enabled = True
        End If
        LabEditEND.Visible = False
        TxtC01.BackColor = SelectColor
        TxtC01.TabStop = True
        TxtC01.ReadOnly = False
        TxtC03.BackColor = UnLockColor
        txtPS.BackColor = UnLockColor
        txtPS1.BackColor = UnLockColor
        TxtC04.BackColor = SelectColor
        TxtC05.BackColor = UnLockColor
        ComboC05.BackColor = UnLockColor
        TxtC12.BackColor = SelectColor
        TxtC25.BackColor = SelectColor
        TxtC26.BackColor = UnLockColor
        TxtC35.BackColor = UnLockColor
        TxtC36.BackColor = UnLockColor
        TxtC37.BackColor = UnLockColor
        TxtC38.BackColor = UnLockColor
        TxtC39.BackColor = UnLockColor
        TxtC40.BackColor = UnLockColor
        TxtC41.BackColor = UnLockColor
        txtC42.BackColor = UnLockColor
        txtC46.BackColor = UnLockColor
        TxtC49.BackColor = UnLockColor
        TxtC50.BackColor = UnLockColor
        TxtC51.BackColor = UnLockColor
        ComboC52.BackColor = UnLockColor
        TxtC59.BackColor = SelectColor
        TxtC60.BackColor = UnLockColor
        ComboC63.BackColor = UnLockColor
        txtC73.BackColor = UnLockColor
        txtC72.BackColor = UnLockColor
        TxtC77.BackColor = UnLockColor
        TxtIn.BackColor = UnLockColor
        ' txtC68 gets LockColor and stays read-only in edit mode as well.
        txtC68.BackColor = LockColor
        txtC70.BackColor = SelectColor
        ' The tax amount can be typed only when PuC21 is "B", the tax-added mode that LinkTax3
        ' switches to.
        If PuC21 = "B" Then
            Txttax2.ReadOnly = False
            Txttax2.BackColor = SelectColor
        End If

        ' When PuC19 is "A", the label shows for tax-included mode ("A") and the clickable link
        ' for any other mode; otherwise both are hidden.
        If PuC19 = "A" Then
            If PuC21 = "A" Then
                Labeltax2.Visible = True
                LinkTax2.Visible = False
            Else
                Labeltax2.Visible = False
                LinkTax2.Visible = True
            End If
        Else
            Labeltax2.Visible = False
            LinkTax2.Visible = False
        End If
        LinkLabel46.Visible = True

        Label46.Visible = False


        TxtIn.TabStop = True
        TxtC03.ReadOnly = False
        txtPS.ReadOnly = False
        txtPS1.ReadOnly = False
        TxtC04.ReadOnly = False
        TxtC05.ReadOnly = False
        ComboC05.Enabled = True
        TxtC12.ReadOnly = False
        TxtC25.ReadOnly = False
        TxtC26.ReadOnly = False
        TxtC35.ReadOnly = False
        TxtC36.ReadOnly = False
        TxtC37.ReadOnly = False
        TxtC38.ReadOnly = False
        TxtC39.ReadOnly = False
        TxtC40.ReadOnly = False
        TxtC41.ReadOnly = False
        txtC42.ReadOnly = False
        txtC46.ReadOnly = False
        TxtC49.ReadOnly = False
        TxtC50.ReadOnly = False
        TxtC51.ReadOnly = False
        ComboC52.Enabled = True
        TxtC59.ReadOnly = False
        TxtC60.ReadOnly = False
        ComboC63.Enabled = True
        txtC73.ReadOnly = False
        txtC72.ReadOnly = False
        TxtC77.ReadOnly = False
        txtC68.ReadOnly = True
        txtC70.ReadOnly = False
        LabC37.Enabled = True

        TxtIn.ReadOnly = False
        TxtA01.Enabled = True
        TxtC05.Visible = False
        ComboC05.Visible = True
        TxtC04L1.Visible = False
        TxtC04L.Visible = True
        linkP.Enabled = True
        ' The C60 link is always disabled while editing, whatever TxtC60 holds.
        ch_label_link(LabelC60, linkC60, False)
        linkC59.Enabled = True
        linkC45.Visible = False
        ' The hardware combo is unlocked first because the staff combo setup takes ComboC63 as an
        ' argument.
        unlock_combo_hw_set(ComboC63, myDataFlag)
        unlock_combo_staff_set(ComboC05, ComboC63, myDataFlag)
        ' Grid 1 becomes editable apart from the listed columns, which are filled from lookups
        ' rather than typed.
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(22).ReadOnly = True

        DataGridView1.Columns(0).Visible = True
        Try
            leDaBiCo_dg2 = False
            DataGridView2.ReadOnly = False
            DataGridView2.Columns(2).ReadOnly = True
            DataGridView2.Columns(3).ReadOnly = True
            DataGridView2.Columns(11).ReadOnly = True
            DataGridView2.Columns(14).ReadOnly = True
            DataGridView2.Columns(15).ReadOnly = True
            DataGridView2.Columns(5).ReadOnly = True
            DataGridView2.Columns(ItemColC17).ReadOnly = True
            DataGridView2.Columns(ItemColLoca).ReadOnly = True
            DataGridView2.Columns(9).ReadOnly = True

            DataGridView2.Columns(10).ReadOnly = True
            ' Column 7 of grid 2 stays editable unless PuC951 is "A".
            If PuC951 = "A" Then
                DataGridView2.Columns(7).ReadOnly = True
            End If

            DataGridView2.Columns(0).Visible = True
        Catch ex As Exception
        Finally
            leDaBiCo_dg2 = True

        End Try
        grid_chcolor(DataGridView1, DataGridView2, "C01Name", "C01Name")
        ' The checkbox is ticked exactly when barcode use is off, so the two always start
        ' opposite.
        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        TxtIn.Text = ""
        CheckBox2.Enabled = True
        CG_DGTYPE()
        LinkOterPay.Visible = False
        Link_零用金.Visible = False
        Link_請款單.Visible = False
        LinkLabel3.Visible = True
        ' The tax-mode toggle link is offered only when PuC259 is "A".
        If PuC259 = "A" Then
            LinkTax3.Visible = True
        Else
            LinkTax3.Visible = False
        End If

        If PuC778 = "A" Then
            DataGridView1.Columns(22).Visible = True
        Else
            DataGridView1.Columns(22).Visible = False
        End If

        Linksummons.Visible = False
        LinkLabC90.Enabled = True
        LabelPAYC90.Enabled = False
        LinkLab_IN_doc.Visible = False


    End Sub
    ''' <summary>
    ''' Toggles between tax-included and tax-added totals and reruns SamMoney so the totals follow
    ''' the new PuC21.
    ''' </summary>
    Private Sub LinkTax3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        ' A zero tax total leaves the mode unchanged, since there is nothing to split.
        If CDBL_X(Txttax3.Text) = 0 Then
            Exit Sub
        End If
        ' Equal values select tax-added mode: with TxtC15 = 1050 and Txttax3 = 1050 the mode
        ' becomes "B" and the tax field becomes editable; any difference selects "A" and locks it
        ' again.
        If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
            LinkTax3.Text = fw("稅額外加總計")
            PuC21 = "B"
            SamMoney(False, True, True)
            LinkTax2.Visible = True
            Labeltax2.Visible = False
            Txttax2.ReadOnly = False
        Else
            LinkTax3.Text = fw("稅額內含總計")
            PuC21 = "A"
            SamMoney(False, True, True)
            LinkTax2.Visible = False
            Labeltax2.Visible = True
            Txttax2.ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Refreshes all three grids; header sums must come last because they read mydt2 and mydt3
    ''' after the loads.
    ''' </summary>
    Private Sub ShowGrid()
        ShowGrid1()
        ShowGrid2()
        ShowGrid3()
        ' The TBB010_C22 check runs until it once returns True with "OK"; after that Ck_C22 stays
        ' True and later refreshes skip it.
        If Ck_C22 = False Then
            Dim tmpS As String = ""
            If TBB010_C22(mydt2, tmpS, Fun_Days.AdoConn1) = True Then
                If tmpS = "OK" Then Ck_C22 = True
            End If
        End If
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, False, Nothing, False)
        getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, False, Nothing, False)

    End Sub

    ''' <summary>
    ''' Loads the current order's service lines into mydt2 and binds and formats DataGridView1.
    ''' </summary>
    Private Sub ShowGrid1()
        ' The constant 'DL' fills G1D so column 0 always has a value.
        Dim SQLS1 As String = "select 'DL' as G1D,"
        SQLS1 = SQLS1 + " rtrim(a.C01) as C01,b.C01 as C01Name,a.C02,a.C03,"
        SQLS1 = SQLS1 + " a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04,"
        ' Ft_IIF builds the expression that chooses the C04Name value from d.C27 and d.C02.
        SQLS1 = SQLS1 + Ft_IIF("d.C27=''", "d.C02", "d.C27") + " as C04Name,"
        SQLS1 = SQLS1 + " a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,"
        SQLS1 = SQLS1 + "a.C14 as G1Flag,b.C02 as DefAmt"
        ' pub_點選用料 is inserted as a literal value, so every row carries the same C43.
        SQLS1 &= "," & SqlInsert(pub_點選用料, False) & " as C43"
        SQLS1 = SQLS1 + " from (((TBB010L a left join TBA015 b on a.C01=b.A01) "
        SQLS1 = SQLS1 + " left join TBA151 c on a.C15=c.A01)"
        SQLS1 = SQLS1 + " left join TBA007 d on a.C04=d.A01)"
        ' Each key is matched as a quoted literal with its single quotes doubled so it stays
        ' inside the quotes.
        SQLS1 = SQLS1 + " where a.A01='" + TxtA01.Text.Replace("'", "''") + "'"
        SQLS1 &= " and a.A02='" & Replace(ComboA02.SelectedValue & "", "'", "''") & "'"
        ' Only lines whose C24 is empty are loaded.
        SQLS1 = SQLS1 + " and a.C24=''"
        SQLS1 = SQLS1 + " order by a.C20"

        mydt2.Clear()
        AdoConn1.objCmd.CommandText = SQLS1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        Dim i As Integer
        ' An empty result still gets one blank line so the grid has a row to edit; C07, shown
        ' under the 折% header, starts at 100 and C22 at 1.
        If mydt2.Rows.Count <= 0 Then
            Dim newRow As DataRow = mydt2.NewRow
            newRow("G1D") = "DL"
            newRow("C01") = ""
            newRow("C01Name") = ""
            newRow("C02") = 0
            newRow("C03") = 0
            newRow("C07") = 100
            newRow("C09") = ""
            newRow("C10") = ""
            newRow("C15") = ""
            newRow("C15Name") = ""
            newRow("C17") = ""
            newRow("C04") = ""
            newRow("C04Name") = ""
            newRow("C18") = ""
            newRow("C19") = ""
            newRow("C20") = ctime4(0, "")
            newRow("C21") = 0
            newRow("C22") = 1  '''C22 是營業活動 1 營業活動 0 業外活動
            newRow("C23") = 0
            newRow("A03") = 0
            newRow("G1Flag") = ""
            newRow("DefAmt") = 0
            newRow("C43") = ""
            mydt2.Rows.Add(newRow)
        End If
        ' ToTable returns a new sorted table and mydt2 is repointed to it, so any reference kept
        ' to the previous table no longer follows the grid.
        mydt2.DefaultView.Sort = "C20,A03"
        mydt2 = mydt2.DefaultView.ToTable()
        DataGridView1.DataSource = mydt2
        With DataGridView1
            ' Header texts are set only while the grid's Tag is empty; nothing here changes Tag.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                .Columns(1).HeaderText = "服務"
                .Columns(2).HeaderText = "名稱"
                .Columns(3).HeaderText = "單價"
                .Columns(4).HeaderText = "金額"
                .Columns(5).HeaderText = "折%"

                .Columns(6).HeaderText = "科目"
                .Columns(7).HeaderText = "歸屬卡"
                .Columns(8).HeaderText = "回數券"
                .Columns(9).HeaderText = "出示回數券"
                .Columns(10).HeaderText = "抵扣代號"
                .Columns(11).HeaderText = "服務員"
                .Columns(12).HeaderText = "服務員"
                .Columns(17).HeaderText = "數量"
                .Columns(20).HeaderText = "摘要"
                .Columns(22).HeaderText = "使用商品"
                fw_gridhand(DataGridView1)
            End If


            ' The summary column uses PrintFont at 9 point.
            .Columns(20).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            Dim nEW1 As Int16
            ' The name column is three ninths of the width left after 55 pixels, plus 20: a
            ' 955-pixel grid gives Int(900 / 9) = 100, so column 2 is 320 wide.
            nEW1 = Int((DataGridView1.Width - 55) / 9)
            .RowHeadersWidth = ItemColFlag
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(1).Width = 50
            .Columns(2).Width = RoundS(nEW1 * 3, 0) + 20
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(21).Visible = False
            .Columns(17).Visible = True
            .Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Width = 50
            .Columns(21).Visible = False

            .Columns("C21").Visible = False
            ' Every column is made unsortable so row order stays as sorted above; price, amount
            ' and discount use the shared numeric format, and quantity (17) shows one decimal when
            ' PuC700 is "A".
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 3, 4, 5
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 17
                        If PuC700 = "A" Then
                            .Columns(i).DefaultCellStyle.Format = "##,##0.0"
                        Else
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        End If
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
            Next i

            ' The summary column is shown only when PuC156 is "A", matching Locks.
            If PuC156 = "A" Then
                .Columns(20).Visible = True
            Else
                .Columns(20).Visible = False
            End If
        End With
    End Sub
End Class
