' Drives the repair-order screen: headers from TBB179 are loaded into mydt1 and paged through
' myRS, while the current order's services (mydt2, DataGridView1) and items (mydt3, DataGridView2)
' are shown below them. myDataFlag holds the mode shared by every handler: 0 while browsing, 1
' after subAdd, 2 after cmdEdit, and back to 0 after a save or cancel. Grid edits recompute a
' line's amount and then hand both tables to the shared helpers (offtoTBop, comp_start,
' pub_折扣活動_加入, SamMoney) so promotions and totals follow. cmdUpdate checks the inputs, builds one
' TBB179 row from the controls named after its columns, and writes the header, lines and batch
' rows in one transaction before reloading the list. leSeleLock with Timer1/TimerFIX swallows the
' clicks that follow an item add, and leDaBiCo_dg2 holds back DataGridView2's binding work during
' bulk changes.
Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When False, DataGridView2_DataBindingComplete returns at once; item picking and cell-value
    ''' handling clear it while they rebuild mydt3, and it is also passed to SaleItemAdd.
    ''' </summary>
    Public leDaBiCo_dg2 As Boolean = True '開啟choose
    ''' <summary>
    ''' Read only in the Finally of DataGridView2_CellValueChanged: when True, that handler sets
    ''' leDaBiCo_dg2 back to True after an edit; when False the binding lock stays on.
    ''' </summary>
    Dim leDBBiCo_dg2_Scroll As Boolean = True

    ''' <summary>The services (TBB180) and items (TBB181, frmCustOrder.ItemLinesSql) of the repair in TxtA01 in the two grids, in the
    ''' grids' column order (ColXX, ItemColXX) as frmCustOrder's ShowGrid1 gives them; an empty list gets one blank line.</summary>
    Private Sub ShowGrid()
        ' ComboA02.SelectedValue & "" gives an empty string instead of Nothing when no type is
        ' selected, so the loaders always get a string.
        pub_ServiceLines(mydt2, "TBB180", TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        ' The same dx_house goes to both the SQL builder and its argument list, so the
        ' placeholders in the text and the values passed stay in step.
        pub_FillLines(mydt3, frmCustOrder.ItemLinesSql(dx_house, "TBB181"), frmCustOrder.ItemLinesArgs(TxtA01.Text, ComboA02.SelectedValue & "", dx_house, "TBB181"))
        ' Runs before either grid is bound; the delete handlers depend on a lone line being blank
        ' rather than absent, so a grid never binds to an empty table here.
        pub_BlankLines(mydt2, mydt3)
        ' Binding raises DataBindingComplete on each grid, which recomputes the header sums and,
        ' outside browse mode, turns the flag columns into buttons.
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
    End Sub

    Private Sub Locks()
        ' After locking, panC705 is hidden as well; frmRepair_KeyDown checks its Visible before
        ' moving focus to TxtC04Card, so F3 does nothing while browsing.
        pub_LockInputs(Me, True)
        panC705.Visible = False
        DataGridView1.ReadOnly = True : DataGridView2.ReadOnly = True
    End Sub

    Private Sub UnLocks()
        ' TxtA01 is locked again right after the general unlock: in add mode it shows 自動編號 and the
        ' real number comes from NumberMY on save, and in edit mode it is the key used by the
        ' update.
        pub_LockInputs(Me, False)
        TxtA01.ReadOnly = True : TxtA01.BackColor = LockColor
        DataGridView1.ReadOnly = False : DataGridView2.ReadOnly = False
    End Sub

    ''' <summary>
    ''' True gives the browse toolbar (after load, cancel and save); False gives the editing toolbar
    ''' (add and edit).
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False)
        pub_SetButtons2(Me, bVal, WithQuest, False)
    End Sub

    Private Sub subAdd()
        ' The add flag is set first, so every handler raised while the fields are reset below
        ' already sees add mode.
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        ' The text shown until cmdUpdate replaces it with the number NumberMY returns;
        ' ComboA02_SelectionChangeCommitted and cmdUpdate write it back in add mode.
        TxtA01.Text = "自動編號"
        ComboA02.SelectedValue = "A"
        TxtC01.Text = Cdays()
        ' The combo and dx_house are set together because item lookups read dx_house, and
        ' assigning SelectedValue in code does not raise SelectionChangeCommitted to copy it over.
        ComboC63.SelectedValue = PuWarehouse
        dx_house = PuWarehouse
        ' pubPreEmp is the salesperson cmdUpdate remembers after each save, so a new order starts
        ' with the last person used.
        If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
        ' Every money box starts at "0" so SamMoney and CDBL_X read numbers from the start.
        For Each t As TextBox In {TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36, txtC46, Txttax1, Txttax2, Txttax3}
            t.Text = "0"
        Next
        ' The grids are bound before UnLocks so UnLocks can make both writable, and SamMoney runs
        ' last so the totals are computed from the blank lines just bound.
        ShowGrid()
        UnLocks()
        SetButtons2(False)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>
    ''' Returns an empty string when the record may be saved, otherwise the message to show. Add
    ''' mode and an empty number skip the lookup; otherwise the order number must still exist in
    ''' TBB179 (only A01 is matched). cmdEdit and cmdUpdate both call it.
    ''' </summary>
    Private Function ChackDataDelete() As String
        If myDataFlag = 1 OrElse TxtA01.Text.Trim = "" Then Return ""
        If SqlP_Get(AdoConn1, "select A01 from TBB179 where A01=?", TxtA01.Text.Trim) <> "" Then Return ""
        Return fw("此維修單已被刪除，無法更新!!")
    End Function

    ''' <summary>
    ''' Shared path for the barcode box and the LinkLabel3 picker: add the codes to mydt3, run
    ''' offtable over both tables, recompute totals, recolor, and refresh DataGridView2's header
    ''' sums.
    ''' </summary>
    Private Sub AddItems(ByVal codes() As String)
        SaleItemAdd(codes, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, "", 1, GetEmpIDName(TxtC04.Text.Trim), ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)
        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
        SamMoney(True, True, True)
        service_use_ch_color(DataGridView1, DataGridView2, False)
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
        ' leSeleLock and TimerFIX make the item-code content click ignore the click that follows
        ' an add; Timer1_Tick later clears leSeleLock, and TimerFIX_Tick only switches itself off.
        leSeleLock = True
        Timer1.Enabled = True : TimerFIX.Enabled = True
    End Sub

    ''' <summary>
    ''' Called from the grids' DataBindingComplete handlers only outside browse mode, so the flag
    ''' and note columns act as buttons only while an order is being edited.
    ''' </summary>
    Private Sub CG_DGTYPE(Optional ByVal dg1 As Boolean = True, Optional ByVal dg2 As Boolean = True)
        If dg1 Then dg_type_to_btn(DataGridView1, "G1Flag", True) : dg_type_to_btn(DataGridView1, "C43", True)
        If dg2 Then dg_type_to_btn(DataGridView2, "G2Flag", True) : dg_type_to_btn(DataGridView2, "C17List", True)
    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the ship panel; panOut_VisibleChanged then enables both grids again.
        panOut.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        panOut1.Visible = False
        ' Once the modal import dialog closes, the header list is queried again with the default
        ' SQL and moved to its last row, so anything written during the dialog appears.
        Dim frm As New frmCustOrderInput
        frm.Owner = Me
        frm.ShowDialog()
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' MoveLast before ResetBindings leaves the position on the newest row when subShowData
            ' reads the current record.
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    Private Sub CReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CReport.Click
        Dim frm As New frmMainprnOrder
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' TxtIn_KeyPress passes CheckBox2.Text and CheckBox2.Tag to fun_TSQL_ItemBaCode, so this
        ' caption is what selects code or barcode lookup.
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted
        ' Only in add mode: the order number stays the 自動編號 text whatever type is picked, since
        ' the number is made on save.
        If myDataFlag = 1 Then TxtA01.Text = "自動編號"
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        ' Keeps dx_house and its name in step with the user's pick; frmRepair_Load calls this
        ' handler directly because setting SelectedValue in code does not raise
        ' SelectionChangeCommitted.
        dx_house = ComboC63.SelectedValue & ""
        dx_house_name = ComboC63.Text
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        ' Column 0 deletes a service, ColFlag sets its flag and ColC43 adds materials to it;
        ' clicks on any other column do nothing.
        Select Case column
            Case 0 '=========刪除列
                ' Deleting is possible only in add or edit mode; the flag column below also works
                ' while browsing.
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' With one row left, the row is blanked instead of removed, so the grid keeps a
                ' line to double-click for a new service.
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)

                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")

                ' The prompt shows the service name and, in brackets, its code; any answer other
                ' than OK leaves the line untouched.
                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                ' The ColC20 value of the service is what fun_saleItem_服務用料商品移除 uses to find and
                ' remove its materials from mydt3; it sets HaveItem05 when it changes mydt3.
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                '!!!!POS 服務用料 需判定是否套組商品移除!!!!!
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                '!!!POS 全域 服務用料 已經移除!!!
                If HaveItem05 = True Then
                    ' DataGridView2 is rebound only when materials were removed, so the item grid
                    ' shows the shorter table.
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                If mydt2.Rows.Count = 1 Then
                    ' The lone row is reset in place: code and names empty, ColC02 and ColC03
                    ' zero, ColC07 100 and quantity ColC22 1.
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC02) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC03) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC07) = 100
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC09) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC10) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC17) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC22) = 1 '数量
                Else


                    ' After removal, comp_start re-evaluates both tables and both grids; CYC05V is
                    ' passed in as an empty string.
                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    Fun_App.comp_start(mydt2, mydt3, Fun_Days.AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, CYC05V, Me.ComboC63.SelectedValue, True, True, True, 1)
                End If
                '刷新金額
                SamMoney(True, True, True)
                ' Totals are recomputed before recoloring, for both the blank-row and the
                ' removed-row path.
                Fun_App.service_use_ch_color(DataGridView1, DataGridView2, False)


            Case ColFlag 'C14
                ' Unlike delete, this branch has no mode check; browse mode writes the flag
                ' straight to TBB180, as the comment below explains.
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub

                ' frmQuotationFlag2 is opened with "0" for a service line; the item grid opens it
                ' with "1".
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                ' The current flag goes in and is read back as the new flag when gHelp returns
                ' True; a False return (the dialog not confirmed) leaves the row alone.
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)


                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    ' When myDataFlag is 0, the new flag is written to TBB180 at once for this
                    ' quotation (A01) and line (A03). Otherwise only the in-memory row changes.
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        ' A03, the line's sequence, is converted with CDBL_X for the where clause,
                        ' so only this line of this order is updated.
                        SqlExecP(Fun_Days.AdoConn1, "update TBB180 set C14=? where A01=? and A03=?", ColC14Value & "", TxtA01.Text.Trim, CDBL_X(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColA03)))
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                    End If
                End If

            Case ColC43 '備註
                ' Materials can be added only to a service that has a code; a blank row ignores
                ' the click.
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    ' The picker returns its selection in TmpDt; the form is closed and disposed
                    ' before the result is used.
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        ' The picked items go into mydt3 tied to the service through its ColC20
                        ' value (myC95V) and its code, using the current warehouse.
                        Fun_AppSale.SaleItemAdd2_service_item(TmpDt, myC95V, myC01V, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, myA02V, Me.ComboC63.SelectedValue)
                        '處理服務用料補上備註
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        ' Totals are recomputed after the materials and their notes are in mydt3,
                        ' then both grids are recolored.
                        SamMoney(True, True, True)
                        '服務、商品資料色彩 -------------------------------------------------------------------------------
                        Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
                    End If
                End If
        End Select

    End Sub

    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' Header cells and the row-header column report negative indexes and get no tooltip.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' The grid's new-row line has an index past the last table row, so it is skipped too.
        If e.RowIndex > mydt2.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                ' Row 0 is tested, not the hovered row: when the only line is blank, every cell
                ' shows the double-click hint to add a service.
                If mydt2.Rows(0).Item(ColC01Name).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增服務")


                ElseIf mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim = "" Then
                    ' Otherwise the tooltip is the line's discount note in ColC18, or a fixed text
                    ' when it is empty.
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim
                End If
            Catch ex As Exception
                ' Any error while reading the row becomes the tooltip text instead of being
                ' raised.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            End Try
        End If

    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Header sums for DataGridView1 are taken over ColC22, the quantity column the delete
        ' branch resets to 1.
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(True, False)
    End Sub

    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError, DataGridView3.DataError
        ' Formatting errors in all three grids are swallowed; DataGridView2's input checks are
        ' made in CellValidating instead.
        e.ThrowException = False
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' Browse mode ignores clicks; the hint below appears only in add or edit mode.
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                ' RowIndex below 0 is the column header, so clicking column 0's header shows how
                ' to add items and edit the price.
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")

                    Exit Sub
                End If
                ' 再商品新增方法(SaleItemAdd)內設定，不使用這邊開啟

        End Select

    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' Header clicks are ignored; the whole body runs in a Try whose Finally always clears
        ' leSeleLock.
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case 0   ''Button ''1200 項目說明：
                    If myDataFlag = 0 Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    ' With one line left the item is blanked instead of removed, the same rule the
                    ' service grid follows.
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim s As String
                    s = LanguageText("1219", "") & strNewLine
                    s = s & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "，"
                    s = s & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim & "]"
                    Dim strcodeB As String
                    ' MsgBox_fw's result is kept as text and compared with 1, the value of OK.
                    strcodeB = MsgBox_fw(s, MsgBoxStyle.OkCancel, "")
                    If strcodeB = 1 Then
                        If mydt3.Rows.Count = 1 Then
                            ' The lone item row is reset field by field: image cleared, codes and
                            ' names empty, amounts and ItemColstaffp zero, discount ItemColC06
                            ' 100.
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColImage) = Nothing
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColUnit) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC03) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC04) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC06) = 100
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC07) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC08) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC10) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColkindid) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColstaffp) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) = ""
                        Else
                            ' After removal comp_start re-evaluates both tables, then pub_折扣活動_加入
                            ' runs again so the promotions match the shorter item list.
                            mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                            Dim message As String = ""
                            Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, message, Me.ComboC63.SelectedValue, True, True, True, 1)

                            '折扣活動第二序號 用料帶出
                            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        End If
                        ' The material notes are rebuilt and totals recomputed in both branches,
                        ' after the line is blanked or removed.
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                    End If
                Case ItemColC01 ''"品號"   品號 
                    ' A click right after an add is ignored while leSeleLock or TimerFIX is on, so
                    ' the click that added an item does not also open its detail.
                    If leSeleLock Then Exit Sub
                    If TimerFIX.Enabled = True Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim = "" Then Exit Sub
                    ' A line with a combination value in C17 opens the group list with code, name,
                    ' warehouse and quantity; an ordinary item opens prnItemList instead.
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value.ToString.Trim <> "" Then
                        If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC17).Value.ToString.Trim = "" Then Exit Sub
                        Dim prgitemgro As frmItemGropList = frmItemGropList
                        prgitemgro.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) & "", mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "", Me.dx_house, Me.dx_house_name, mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) & "")

                    Else
                        Dim prgitem2 As prnItemList = New prnItemList
                        prgitem2.Owner = Me
                        prgitem2.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim, "", "0")
                    End If
                Case ItemColFlag ''"標示"
                    ' The flag dialog is also blocked right after an add; like the service flag it
                    ' works in browse mode, where the new value is written to TBB181 at once.
                    If leSeleLock Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim dg1 As frmQuotationFlag2 = New frmQuotationFlag2
                    Dim samstr As Boolean
                    dg1.Owner = Me
                    Dim NoteCombo_Value1 As String = mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag)
                    ' "1" opens frmQuotationFlag2 for an item line; NoteCombo_Value1 carries the
                    ' current flag in and the new one out.
                    samstr = dg1.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01), mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name), "1", NoteCombo_Value1)
                    If samstr Then
                        If Me.myDataFlag = 0 Then
                            '' 輸入方式 0-輸入  1-查詢
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                            ' Every item line of the repair, combination or not, is kept in TBB181: the row of the form's A01 and the line's A03.
                            SqlExecP(AdoConn1, "update TBB181 set C18=? where A01=? and A03=?", NoteCombo_Value1 & "", Me.TxtA01.Text.Trim, CDBL_X(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColA03)))
                        Else
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                        End If
                    End If
            End Select
        Catch ex As Exception
        Finally
            ' Runs even when a guard above exits early, so the lock set by an add lasts at most
            ' until the next content click or Timer1's tick, whichever comes first.
            leSeleLock = False
        End Try
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' Header double-clicks are ignored; each column case below checks the mode itself where
        ' editing is involved.
        If e.RowIndex < 0 Then Exit Sub
        Dim lb As Boolean
        Dim lsHelpS() As String = Nothing
        Dim lsHelpSX() As String = Nothing
        Dim lsHelp As String
        Dim vSql As String = ""
        Dim dt As New DataTable

        Select Case e.ColumnIndex
            Case ItemColC01, ItemColC01Name
                If myDataFlag = 0 Then Exit Sub
                Try
                    ' Cleared so DataGridView2_DataBindingComplete skips its work while many rows
                    ' are added; the Finally turns it back on even when adding fails.
                    leDaBiCo_dg2 = False
                    ' PuC274 "C" uses frmDailySaleSaleCode2, which also returns combination codes
                    ' in lsHelpSX; any other setting uses frmItemSelectAll, which may fill dt.
                    If PuC274 = "C" Then
                        Dim fsd As New frmDailySaleSaleCode2
                        fsd.Owner = Me : lb = fsd.gHelp(lsHelpS, lsHelpSX, "1", "", "", False, True, "False", "", Name) : fsd.Close() : fsd.Dispose()
                    Else
                        Dim fs As New frmItemSelectAll
                        fs.Owner = Me : lb = fs.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, False, ComboC63.SelectedValue, False) : fs.Close() : fs.Dispose()
                    End If
                    If lb Then
                        Call Me.Refresh()
                        Dim isim As Boolean = False
                        If dt.Rows.Count > 0 Then
                            isim = False
                        Else
                            isim = False
                        End If

                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAdd(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, isim, "", 1, strEmpID, ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)

                        ' dt is passed only to frmItemSelectAll, so on the frmDailySaleSaleCode2
                        ' path it stays empty and promotions, combination items and offtable
                        ' always run.
                        If dt.Rows.Count <= 0 Then
                            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                            ' Combination codes from the picker are added through
                            ' SaleItemAddGroupTest with the same salesperson as the single items.
                            If lsHelpSX Is Nothing = False Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)
                            offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        End If
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                        ' Both timers and leSeleLock are set so the content click that may follow
                        ' this double-click does not open the item detail.
                        Timer1.Enabled = True
                        TimerFIX.Enabled = True

                        Me.leSeleLock = True
                        DataGridView2_DataBindingComplete(DataGridView2, Nothing)
                    End If
                Catch ex As Exception
                    MsgBox(Err.Description)
                Finally
                    leDaBiCo_dg2 = True
                End Try

            Case ItemColC17
                If myDataFlag = 0 Then Exit Sub

                Try
                    ' The combination picker returns codes in lsHelpS, which SaleItemAddGroupTest
                    ' adds; promotions and offtable then run over both tables as for single items.
                    lb = frmItemSelectAll.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, True, ComboC63.SelectedValue, False)
                    If lb Then
                        Call Me.Refresh()
                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAddGroupTest(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)

                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)

                        leSeleLock = True
                        Timer1.Enabled = True

                    End If
                Catch

                End Try

            Case ItemColC05Name
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                ' A blank line has no item to assign a person to.
                If Trim(dr(ItemColC01)) = "" Then Exit Sub
                ' The lookup returns code and name joined by "|_|"; an empty result (nothing
                ' picked) leaves the line as it is.
                lsHelp = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC63, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                lsHelpS = Split(lsHelp, "|_|")
                ' A pick whose code is empty clears the person from this line only.
                If Trim(lsHelpS(0)) = "" Then
                    dr(ItemColC05) = "" : dr(ItemColC05Name) = ""
                    Exit Sub
                End If

                If mydt3.Rows.Count = 1 Then
                    dr(ItemColC05) = lsHelpS(0)
                    dr(ItemColC05Name) = lsHelpS(1)
                Else '多的
                    Dim I As Integer = 0
                    datatable_group(mydt3, I, "C05")
                    If I > 1 Then
                        dr(ItemColC05) = lsHelpS(0)
                        dr(ItemColC05Name) = lsHelpS(1)
                    Else
                        If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                            For I = 0 To mydt3.Rows.Count - 1
                                dr = mydt3.Rows(I)
                                ' Blank lines are skipped, so the pad row never gets a person.
                                If Trim(dr(ItemColC01)) = "" Then Continue For
                                mydt3.Rows(I)(ItemColC05) = lsHelpS(0)
                                mydt3.Rows(I)(ItemColC05Name) = lsHelpS(1)
                            Next
                        Else
                            dr(ItemColC05) = lsHelpS(0)
                            dr(ItemColC05Name) = lsHelpS(1)
                        End If
                    End If

                End If

            Case ItemColC03 ' 價格
                If myDataFlag = 0 Then Exit Sub

                ' The price dialog opens only when DataGridView2_CellEnter colored this cell with
                ' SelectColor; SamMoney runs only when frmSaleOff2.setPrice returns True.
                If DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SelectColor Then
                    Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                    If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
                End If
            Case ItemColImage
                Dim xpath As String = Apppath & "\Image\Item"
                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                ' The picture path is the Image\Item path under Apppath with the item code
                ' appended directly; nothing is shown when no such file exists.
                Dim mypic As String = xpath & dr(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then
                    Call frmLoadImage.gHelp(mypic)
                End If

            Case 9, ItemCol有效日 '效期
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = Nothing
                dr = mydt3.Rows(DataGridView2.CurrentRow.Index)

                ' 組合
                If Trim(dr(ItemColC17).ToString()) <> "" Then
                    ' Combination lines have no batch or expiry to pick, so the lookup is refused
                    ' with a message.
                    MsgBox("組合品!!無批號與有效日可供選擇")
                    Exit Sub
                End If

                Dim s009 As String = Trim(dr(ItemColC01).ToString())
                Dim s9 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(9).ToString())
                Dim s10 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日).ToString())

                Dim sSql2 As String
                If (s009.Trim() = "") Then
                    Exit Sub
                Else
                    ' 不含庫存為 0 ?? C01<>0
                    sSql2 = String.Format(" and a.A01={0} and a.A03={1} and a.C01<>0", SqlInsert(s009, False), SqlInsert(dx_house, False))
                End If

                ' When the line already has a batch (column 9) or expiry, that exact row is added
                ' with OR so the current choice stays listable even at zero stock.
                If s9.Trim() <> "" Or s10.Trim() <> "" Then
                    sSql2 = sSql2 & String.Format(" or ( a.A01={0} and a.A03={1} and a.A04={2} and a.A05={3})", SqlInsert(s009, False), SqlInsert(dx_house, False), SqlInsert(s9, False), SqlInsert(s10, False))
                End If
                lsHelpS = Split(ShowHelp.GetHelp("TBB005GS_POS", "COL8", sSql2, "", "", "", True, Nothing, "", ""), "|_|")
                ' A pick returns eight "|_|" parts: part 3 is the batch, part 4 the expiry and
                ' part 7 the quantity stored in ItemColINV; any other count (nothing picked)
                ' changes nothing.
                If lsHelpS.Length = 8 Then
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = Trim(lsHelpS(3))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日) = Trim(lsHelpS(4))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColINV) = CDBL_X(lsHelpS(7))
                    ' STKCOLOR recolors the grid from the new quantity on the line.
                    STKCOLOR(myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me, True, mydt3)
                End If
            Case Else
                Return
        End Select
    End Sub

    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Cell colors and edit mode are set only in add or edit mode.
        If myDataFlag = 0 Then Return

        With DataGridView2
            Select Case e.ColumnIndex
                ' Name, person, batch and expiry are picked by double-click, not typed, so they
                ' take SelectColor as the picker cue.
                Case ItemColC01Name, ItemColC05Name, 9, ItemCol有效日   '(第五欄為有效日)
                    '「品名、列印名稱、庫存、有效日」，不可修改。
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor

                ' Quantity and discount are typed: UnLockColor, and editing starts as soon as the
                ' cell is entered.
                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    .BeginEdit(True)

                Case ItemColC04                                          '單價
                    ' PuC951 "A" leaves this column looking like the rest of the row without
                    ' starting an edit; any other setting makes it typed like quantity.
                    If Fun_Days.PuC951 = "A" Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.White
                    Else
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                        .BeginEdit(True)
                    End If

                Case ItemColC03     '金額
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor

                    ' The cell's value is compared with ItemColstaffp on the same row; when they
                    ' match the cell is plainly editable (UnLockColor).
                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
                        ' Otherwise the cell is SelectColor, which CellDoubleClick needs to open
                        ' the price dialog, except when ItemColstaffp is 0 and neither PuC52 "B"
                        ' nor PuC715 "A" holds. Example: value 120 against 100 gives SelectColor;
                        ' 100 against 100 gives UnLockColor and no dialog.
                        If StockQty = 0 Then    '庫存為0
                            '庫存=0時, 如「允許0庫存銷售：否」，金額要鎖住 , 因為數量無法輸入0 '05/16
                            If Fun_Days.PuC52 = "B" Or Fun_Days.PuC715 = "A" Then
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                            Else
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                            End If
                        Else                    '庫存>0時,隨便可以改。
                            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                        End If
                    End If
                    .BeginEdit(True)

                Case Else
                    ' Every other column shows the row's default color, undoing any color a
                    ' previous enter left.
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With

    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Return

        With DataGridView2
            ' The cell being left goes back to the row's default colors, undoing what CellEnter
            ' set.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor

            Select Case e.ColumnIndex
                '品號改為唯讀
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        ' Same tooltip rules as the service grid, using the item discount note in ItemColC11.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt3.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                ' Row 0 is tested, so when the only item line is blank every cell shows the
                ' double-click hint to add items.
                If mydt3.Rows(0).Item(ItemColC01Name).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增商品")


                ElseIf mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim

                End If
            Catch ex As Exception
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            Finally
                ' Hovering also clears leSeleLock, so moving over the grid after an add releases
                ' the click lock before Timer1 does.
                leSeleLock = False
            End Try
        End If

    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Clears the row error that CellValidating set once the cell passes validation.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        ' An empty entry is not checked here; CellValueChanged turns a non-numeric value into 0.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ItemColC02 '數量
                ' A non-numeric entry sets the row error, cancels the commit and restores the old
                ' value with CancelEdit before the message, so the user stays in the cell.
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC03 '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC04 '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                Else
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    ' With a negative quantity only zero or negative values are accepted. Example:
                    ' quantity -2 with 50 entered is refused; -50 or 0 passes.
                    If CDBL_X(myRow(ItemColC02)) < 0 And CDBL_X(e.FormattedValue.ToString) > 0 Then '數量是負數時，金額不可正數。
                        Dim msg As String = fw("錯誤!!數量為負數,金額必須為負數。")
                        Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()                      'okay         
                        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            Case ItemColC06 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select

    End Sub

    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        ' Cleared so DataGridView2_DataBindingComplete skips its work while the helpers below
        ' change mydt3; the Finally decides whether it is turned back on.
        leDaBiCo_dg2 = False

        Try


            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    ' A non-numeric quantity is stored as 0 before the amount is computed.
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' ItemColC04 = ItemColC03 × quantity × ItemColC06 / 100, rounded to
                    ' intRound_金額 places. Example: 200 × 3 × 90 / 100 = 540.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)


                    Dim b As Boolean
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If

                    ' Material notes and offtoTBop run first, then comp_start and promotions
                    ' re-evaluate both tables; unlike the price columns, a quantity change runs
                    ' promotions whatever PuC957 is.
                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    ' This branch passes b, which is False here, as offtoTBop's fourth argument,
                    ' where the three price columns pass True.
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)

                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False

                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    Call SamMoney(True)
                    ' After totals, focus moves on from the edited cell.
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0

                    ' A zero ItemColC03 sets the discount to 0; any other value resets it to 100,
                    ' dropping an earlier discount. Example: discount 90, new value 250, quantity
                    ' 2 gives discount 100 and ItemColC04 500.
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If

                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    ' For the price columns, promotions are re-evaluated only when PuC957 is "A".
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0

                    ' The discount is worked back from ItemColC04: ItemColC04 / quantity /
                    ' ItemColC03, rounded to 2 places, times 100. Example: 500 / 3 / 200 = 0.8333,
                    ' rounded 0.83, discount 83. A zero ItemColC03 or quantity gives 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If


                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0

                    ' A nonzero discount recomputes ItemColC04 as ItemColC03 × discount / 100 ×
                    ' quantity (200 × 50 / 100 × 2 = 200); a zero discount sets ItemColC04 to 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    End If

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception

        Finally
            If leDBBiCo_dg2_Scroll = True Then leDaBiCo_dg2 = True
        End Try

    End Sub

    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        ' Toggles the item grid between enlarged and normal: at Y 55 it is already enlarged, so
        ' PrevResizeX is reset and OnResize lays the form out again through frmRepair_Resize.
        DataGridView2.BringToFront()
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            ' Otherwise the grid is moved to Y 55 with the form height less 85 and the large image
            ' height, covering the services grid.
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Bulk item changes clear leDaBiCo_dg2, so header sums and button columns wait until the
        ' lock is off.
        If Not leDaBiCo_dg2 Then Exit Sub
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(False, True)
    End Sub

    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        If myDataFlag = 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.KeyChar
            Case Chr(Keys.Back)
                Select Case DataGridView2.CurrentCell.ColumnIndex
                    Case ItemColC01, ItemColC01Name

                End Select
        End Select
    End Sub

    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        ' Pictures load on the first scroll only: load_pic_x is raised to 1 afterwards, so later
        ' scrolls skip until it is set back to 0.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' The note is edited through its own dialog only on a saved order while browsing; add and
        ' edit modes return here.
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim stGetStr As String = TxtC03.Text
        Dim frm As New frmMessage
        frm.Owner = Me
        ' frmMessage mode "4" edits the note for this order; on success the box shows the new text
        ' and the last-editor label is read again with type "14".
        If frm.gHelp(TxtA01.Text, stGetStr, "4") Then
            TxtC03.Text = stGetStr
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "14", TxtA01.Text.Trim)
        End If
        frm.Close() : frm.Dispose()
    End Sub

    ''' <summary>
    ''' Also handles the LKC70 link; a read-only box (browse mode) keeps its date.
    ''' </summary>
    Private Sub txtC70_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC70.DoubleClick, LKC70.LinkClicked
        If txtC70.ReadOnly Then Exit Sub
        txtC70.Text = SelectDate(txtC70.Text, "", False, False, False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim QQ() As String = Nothing, YY() As String = Nothing
        Dim frm As New frmDailySaleSaleCode2
        frm.Owner = Me
        ' Picked codes go through AddItems, the same path the barcode box uses; the second array
        ' is not used.
        If frm.gHelp(QQ, YY, "1", "", "", False, False, "2", "", Me.Name) Then AddItems(QQ)
    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        ' Needs a loaded, saved order; the expense screen is opened for TBB179 with this number
        ' and warehouse, and the record is shown again afterwards.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmOtherDS
        d.Owner = Me
        d.gHelp_備註來源("TBB179", TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close()
        subShowData(True, False)
    End Sub

    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        SubTax2Click()
    End Sub

    Private Sub LinkTax3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        ' Nothing to switch when Txttax3 is zero.
        If CDBL_X(Txttax3.Text) = 0 Then Exit Sub
        ' When the total C15 equals Txttax3, the global PuC21 becomes "B" and Txttax2 editable;
        ' otherwise PuC21 becomes "A" and Txttax2 read-only. frmRepair_FormClosed restores PuC21
        ' from O_PUC21.
        If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
            LinkTax3.Text = fw("稅額外加總計") : PuC21 = "B" : SamMoney(False, True, True)
            LinkTax2.Visible = True : Labeltax2.Visible = False : Txttax2.ReadOnly = False
        Else
            LinkTax3.Text = fw("稅額內含總計") : PuC21 = "A" : SamMoney(False, True, True)
            LinkTax2.Visible = False : Labeltax2.Visible = True : Txttax2.ReadOnly = True
        End If
    End Sub

    Private Sub Link_請款單_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPayment
        ' Payment requests are opened for TBB179 and this order; the record is shown again because
        ' the screen may change what it displays.
        d.gHelp_備註來源("TBB179", TxtA01.Text.Trim, ComboC63.SelectedValue & "", False, "", False)
        d.Close() : d.Dispose()
        subShowData(True, False)
    End Sub

    Private Sub Link_零用金_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_零用金.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPettycash
        d.gHelp_備註來源("TBB179", TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
        subShowData(True, False)
    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmSummons
        ' Vouchers use AdoConn1.pu_GAflagType_訂單 as the source type instead of "TBB179", and the
        ' record is not shown again afterwards.
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
    End Sub

    Private Sub frmRepair_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' PuC21 is shared program-wide and LinkTax3 changes it, so the value saved in
        ' frmRepair_Load is put back on close.
        PuC21 = O_PUC21
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    Private Sub frmRepair_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F3 jumps to the card box only in add or edit mode and only while panC705 is visible.
        If e.KeyCode = Keys.F3 AndAlso myDataFlag <> 0 AndAlso panC705.Visible Then TxtC04Card.Focus()
    End Sub

    Private Sub frmRepair_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub frmRepair_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Saved before anything on the form can change PuC21.
        O_PUC21 = PuC21
        title1 = fw("維修單")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        ' The tax boxes and their labels show only when PuC19 is "A".
        For Each c As Control In {Txttax1, Txttax2, Txttax3, Labeltax1, Labeltax2, Labeltax3}
            c.Visible = (PuC19 = "A")
        Next
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow Then DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        If Fun_Days.PubleTest Then Me.WindowState = FormWindowState.Maximized
        fun_出貨順序公版(ComboC52, False)
        ' The state list has two codes, "1" and "Z"; cmdOK, cmdOKUn and btnOut2 write these same
        ' codes to C45.
        ComboListsNotDB(ComboC45, {"1", "Z"}, {fw("維修單"), fw("維修完工")}) '維修單狀態
        Try
            ' EZ_POWER fills the four permission flags; cmdInput needs both add and edit rights,
            ' so it is disabled when either is missing.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then cmdAdd.Enabled = False : cmdInput.Enabled = False
            If pub_edit1 = False Then cmdEdit.Enabled = False : cmdInput.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdPrn.Enabled = False
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ComboA02.SelectedValue = "A"
            ComboC63.SelectedValue = PuWarehouse
            If PuC109 = "B" Then ComboC63.Visible = False : LabC63.Visible = False
            ' Three ways to open: a given where clause (querying and import disabled), one order
            ' from PriByCustOrderID (adding disabled, edit and delete by PribolEdit and
            ' PribolDel), or the default list.
            If my_whereTSQL.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, my_whereTSQL, "", False, "")
                Cquest.Enabled = False : cmdInput.Enabled = False
            ElseIf PriByCustOrderID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : cmdInput.Enabled = False
                If PribolEdit = False Then cmdEdit.Enabled = False
                If PribolDel = False Then cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The key A01 + A02 is set so cmdUpdate can Find the saved order; Clear and Fill later
            ' keep this key on the table.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)
            ' Locks and browse buttons come before myDataFlag = 0, and the warehouse handler is
            ' called directly because setting SelectedValue in code does not raise it.
            Locks()
            SetButtons2(True, True)
            CHVIS()
            PanelC108.Visible = (PuC108 = "A")
            myDataFlag = 0
            ComboC63_SelectionChangeCommitted(ComboC63, EventArgs.Empty)
            ' my_autoadd opens a new order straight away; edit_state1 opens the last record for
            ' editing when there is one and editing is allowed.
            If my_autoadd Then subAdd()
            If edit_state1 AndAlso myRS.Count > 0 AndAlso cmdEdit.Enabled Then cmdEdit_Click(cmdEdit, EventArgs.Empty)
        Catch ex As Exception
            ' Any failure during loading shows the error and closes the form; the Finally still
            ' resets the busy state.
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
        ' TextBoxes get half-width input, and the listed boxes have the input method turned off.
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC35,txtC36,txtC38,txtC40,txtC41,txtC46,txtC50,txtC51,TxtC04Card,TxtIn", ImeMode.Disable)
        ' Shown only for an empty Access database with Pub_access_havedata set; TimerMSG3 hides
        ' the label again.
        If myRS.Count = 0 AndAlso Pub_access_havedata AndAlso PubDBType = "ACCESS" AndAlso myDataFlag = 0 Then
            Labelmsg3.Visible = True : TimerMSG3.Enabled = True
        End If
    End Sub

    Private Sub frmRepair_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Minimizing shrinks the form to nothing, so no layout is done.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first call only records the size; later width changes of more than 10 pixels rescale
        ' the controls through SubAutoFromX.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        Dim yBased As Integer = TxtIn.Top + TxtIn.Height + 7
        ' The height under TxtIn, less 40, is split evenly between the grids. Example: form 800
        ' high with yBased 200 gives h = (800 − 200 − 40) / 2 = 280; the top grid starts at 200
        ' and the bottom one at 481.
        Dim h As Integer = CInt(Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
        ' puStoreSaleType "A" puts services on top; any other value puts items on top.
        Dim top As DataGridView = If(puStoreSaleType = "A", DataGridView1, DataGridView2)
        Dim bottom As DataGridView = If(puStoreSaleType = "A", DataGridView2, DataGridView1)
        DataGridView1.Width = GroupBox1.Left - 5 : DataGridView2.Width = GroupBox1.Left - 5
        top.Top = yBased : top.Height = h
        bottom.Top = yBased + h + 1 : bottom.Height = h
        GroupBox1.Height = h * 2 : GroupBox1.Top = yBased - 5
        ' The item grid gets the normal image height here; the enlarged view set by the header
        ' double-click uses PuBigImageHight.
        reGVitem(DataGridView2, DataGridView2.Top, DataGridView1.Width, h, PuImageHight, ItemColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
        ' With "B" and PuC110 "A" the item grid, already on top, takes both halves and the
        ' services grid is hidden.
        If puStoreSaleType = "B" AndAlso PuC110 = "A" Then
            DataGridView2.Height = h * 2 : DataGridView1.Visible = False
        End If
    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' Page drawing for both print documents is done by Fun_Print with the form's tbx, tby and
        ' tbz.
        Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One tick, then off: releases the click lock set after items are added.
        Timer1.Enabled = False
        leSeleLock = False
    End Sub

    Private Sub TimerFIX_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFIX.Tick
        ' Only switches itself off; while it is on, the item-code content click is ignored.
        TimerFIX.Enabled = False
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        ' Hides the status label after one tick.
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' Read-only in browse mode, so the date is picked only while editing.
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        If Me.TxtC04.ReadOnly = True Then Exit Sub
        Dim ss(), ArrMallname() As String
        Dim SumNewTotel2() As Double
        Dim a01_bedit As Boolean
        Dim Fun_message As String = ""
        Dim Fun_cocntrolview As String = ""
        Dim ctrview As System.Windows.Forms.Form
        Dim dtCus As New DataTable
        ' cusqryhead fills the arrays and sets a01_bedit when a customer is picked; element 1 of
        ' ArrMallname is passed where the other handlers pass the customer code.
        Call cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, a01_bedit, Fun_message, Fun_cocntrolview, ctrview, Nothing, Nothing, Me.TxtC04.Text, False, False, "")
        If a01_bedit = True Then

            DailyDaleGetCustomerData(ArrMallname(1), True)

            ''折扣活動第二序號 用料帶出
            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

            ' The first argument is True here; the item-adding paths pass False.
            offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)

            SamMoney(True, True, True)
        End If
        dtCus.Dispose()
    End Sub

    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        ' Only Enter with a non-empty code in add or edit mode loads the customer.
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        ' Marked handled so the Enter key goes no further once the customer is loaded.
        e.Handled = True
        DailyDaleGetCustomerData(TxtC04.Text.Trim, True)
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04Card.TextChanged
        ' The card link is usable only while the card box has text.
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter
        TxtC35.SelectAll()
    End Sub

    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        ' The overall discount is kept zero or negative: 50 becomes -50 and text that is not a
        ' number becomes 0; cmdUpdate also rejects a positive value.
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC59_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC59.DoubleClick
        If TxtC59.ReadOnly Then Exit Sub
        ' The TBA103 lookup returns code and name joined by "|_|"; the name goes to TxtC62 when
        ' present.
        Dim s As String = ShowHelp.GetHelp("TBA103", "COL2", "", "", "", "", True, Nothing, "", "")
        If s.Trim = "" Then Exit Sub
        Dim a() As String = Split(s, "|_|")
        TxtC59.Text = a(0) : TxtC62.Text = IIf(a.Length > 1, a(1), "")
    End Sub

    Private Sub TxtC59_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC59.KeyUp
        ' Typing in the code box clears the name, so a name never stays with a code it was not
        ' picked for.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC62.Text = ""
    End Sub

    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Enter in the scan box adds an item only in add or edit mode and only when something was
        ' typed.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            ' When no item is found, its message is raised through Err so the Catch shows it;
            ' otherwise the first row's A01 goes through AddItems.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            AddItems(New String() {dt1.Rows(0)("A01") & ""})
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Cleared and refocused in every case, so the next scan starts in an empty box.
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    Private Sub ckMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckMail.CheckedChanged
        ' Checked gives the global PuC202 "B", unchecked "A".
        If ckMail.Checked Then
            PuC202 = "B"

        Else
            PuC202 = "A"
        End If
    End Sub

    Private Sub ckinv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckinv.CheckedChanged
        ' The combo is shown only while the check box is ticked.
        Comboinv.Visible = ckinv.Checked
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            subAdd()
        Catch ex As Exception
            ' A failed add goes back to browse mode before the error is shown.
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Browse mode is set first, then the current record is shown again, dropping unsaved grid
        ' and field changes.
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True, True)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' Edit mode is set before ChackDataDelete, which skips its lookup only in add mode; if the
        ' order is gone, browse mode comes back and the message is shown.
        myDataFlag = 2
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        ' At the first record a message is shown instead of moving; cmdPrevious does the same.
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        ' Toggles the import panel and places it next to the customer box; panOut1_VisibleChanged
        ' disables the grids while it is open.
        panOut1.Visible = Not panOut1.Visible
        If panOut1.Visible Then panOut1.Left = TxtC04.Left : panOut1.Top = panC705.Top - 1 : panOut1.BringToFront()
    End Sub

    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        Dim picked As String() = Nothing
        If frmItemSetSelect.gHelp(picked) Then
            ' The picked set is added to both tables with quantity 1 and the current warehouse,
            ' then totals are recomputed.
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' In add mode the number box is set to 自動編號 again before the checks.
            If myDataFlag = 1 Then TxtA01.Text = "自動編號"
            LabelMSG.Visible = False
            sub_FormLoadMose(True)
            Dim strErr As String = ChackDataDelete()
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)
            ' Pending cell edits are committed first, so CellValueChanged has recomputed the lines
            ' before they are read.
            DataGridView1.EndEdit() : DataGridView2.EndEdit()
            If CheckEmailTXT(txtC42.Text) = False Then Err.Description = fw("email格式錯誤") : Err.Raise(1)
            If CDBL_X(TxtC35.Text) > 0 Then Err.Description = fw("總額折扣必須為負數") : Err.Raise(1)
            ' Each pair is a box and its label; every negative amount adds its own line to strErr
            ' instead of stopping at the first one.
            For Each t In {({TxtC13, "現金金額"}), ({Txttax1, "未稅額金額"}), ({Txttax2, "稅額金額"}), ({txtC46, "訂金"}), ({TxtC36, "運費"})}
                If CDBL_X(CType(t(0), TextBox).Text) < 0 Then strErr &= fw("錯誤!!" & CStr(t(1)) & "必須大於 0 ") & strNewLine
            Next
            ' The ChackFun checks return message text (empty when valid), which is appended so one
            ' message lists every problem.
            strErr &= ChackFun.ChackDay(TxtC01.Text, "日期", True)
            strErr &= ChackFun.ChackData(TxtC03.Text, "備註", 3000, False)
            strErr &= ChackFun.ChackData(TxtC49.Text, "訂購人", 60, False)
            strErr &= ChackFun.ChackData(ComboC63.SelectedValue & "", "據點", 5, True)
            If CDBL_X(txtC46.Text) > CDBL_X(TxtC15.Text) Then strErr &= fw("錯誤!!訂金不得超過總額。")
            ' A customer code must exist in TBA037; an empty code is allowed.
            If TxtC04.Text.Trim <> "" AndAlso SqlP_Get(AdoConn1, "select A01 from TBA037 where A01=?", TxtC04.Text.Trim) = "" Then strErr &= fw("錯誤!!顧客代碼不存在!!") & strNewLine
            ' Raising through Err leaves the combined text in Err.Description, which the outer
            ' Catch shows.
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)

            ' The 1=0 condition returns no rows, only the TBB179 columns the new row is built on.
            Dim dt1 As DataTable = SqlP_Table(AdoConn1, "select * from TBB179 where 1=0")
            ' When editing, the full stored row supplies the columns that have no control on the
            ' form.
            Dim old As DataRowView = If(myDataFlag = 2 AndAlso myRS.Count > 0, frmCustOrder.FullRow(AdoConn1, "TBB179", CType(myRS.Current, DataRowView)), Nothing)
            Dim r As DataRow = dt1.NewRow
            ' Each column is filled from the first that applies: Combo plus the column name with a
            ' selected value, Txt plus the column name (only when no such combo exists), the
            ' stored value, then "" or 0. Example: C63 comes from ComboC63, C03 from TxtC03.
            For Each c As DataColumn In dt1.Columns
                Dim cb As Control() = Controls.Find("Combo" & c.ColumnName, True), box As Control() = Controls.Find("Txt" & c.ColumnName, True)
                If cb.Length > 0 AndAlso CType(cb(0), ComboBox).SelectedValue IsNot Nothing Then
                    r(c) = CType(cb(0), ComboBox).SelectedValue & ""
                ElseIf cb.Length = 0 AndAlso box.Length > 0 Then
                    r(c) = box(0).Text
                ElseIf old IsNot Nothing AndAlso old.Row.Table.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(old(c.ColumnName)) Then
                    r(c) = old(c.ColumnName)
                Else
                    r(c) = If(c.DataType Is GetType(String), CObj(""), CObj(0))
                End If
                ' A non-string column holding text that is not a number is stored as 0.
                If c.DataType IsNot GetType(String) AndAlso Not IsNumeric(r(c) & "") Then r(c) = 0
            Next
            r("A02") = ComboA02.SelectedValue & ""
            If LabelC46.Text.Trim <> "" AndAlso dt1.Columns.Contains("C47") Then r("C47") = LabelC46.Text.Trim
            r("C31") = CDBL_X(Txttax1.Text) : r("C32") = CDBL_X(Txttax2.Text)
            ' Only a new order gets state "1" and the creation stamp; the update below leaves out
            ' C81 and C83, so they keep their first values.
            If old Is Nothing Then r("C45") = "1" : r("C81") = dayHms : r("C83") = PubLoginID
            r("C82") = dayHms : r("C84") = PubLoginID
            Dim cols As List(Of String) = dt1.Columns.Cast(Of DataColumn).Select(Function(x) x.ColumnName).ToList
            Dim indeb As String = TxtA01.Text.Trim, a02 As String = ComboA02.SelectedValue & ""
            ' The header, customer, lines and batch rows are written in one transaction; any
            ' exception rolls it back and is raised again to the outer Catch.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                If myDataFlag = 1 Then
                    ' The new number comes from NumberMY for TBB179.A01 with the order date, and
                    ' C02 gets the current time as HH:mm; values are passed in column order.
                    indeb = NumberMY(AdoConn1, "TBB179", "A01", TxtC01.Text) : r("A01") = indeb : r("C02") = Format(TimeOfDay, "HH:mm")
                    SqlP_Exec(AdoConn1, "insert into TBB179 (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.Select(Function(x) "?")) & ")", cols.Select(Function(x) r(x)).ToArray)
                Else
                    ' The update sets every column except the keys and the creation stamp; the
                    ' values are followed by A01 and A02 in the order of the where clause.
                    Dim up As List(Of String) = cols.Where(Function(x) Not {"A01", "A02", "C81", "C83"}.Contains(x.ToUpper)).ToList
                    SqlP_Exec(AdoConn1, "update TBB179 set " & String.Join(",", up.Select(Function(x) x & "=?")) & " where A01=? and A02=?", up.Select(Function(x) r(x)).Concat({indeb, a02}).ToArray)
                End If
                ' TxtC04 and the TBA037 customer share a code; C20 and C40 of that customer are
                ' updated from txtPS and txtPS1.
                If TxtC04.Text.Trim <> "" Then SqlP_Exec(AdoConn1, "update TBA037 set C20=?,C40=? where A01=?", txtPS.Text.Trim, txtPS1.Text.Trim, TxtC04.Text.Trim)
                ' The repair's own lines: services TBB180, items TBB181 with a batch-key row each in TBB181GS (as fun_Update2 rebuilds
                ' them), as frmLease keeps its TBB185/TBB186; the grids name the flags G1Flag/G2Flag and the points DedPoint, the tables C14, C18, C26.
                Dim svc As DataTable = mydt2.Copy, itm As DataTable = mydt3.Copy
                For Each m In {({svc, "C14", "G1Flag"}), ({itm, "C18", "G2Flag"}), ({itm, "C26", "DedPoint"})}
                    Dim dt As DataTable = CType(m(0), DataTable)
                    ' A table column is added only when the grid column exists and the table name
                    ' does not. Example: the services have G1Flag but no C14, so C14 is added with
                    ' G1Flag's type and each row's value is copied.
                    If Not dt.Columns.Contains(CStr(m(2))) OrElse dt.Columns.Contains(CStr(m(1))) Then Continue For
                    dt.Columns.Add(CStr(m(1)), dt.Columns(CStr(m(2))).DataType)
                    For Each d As DataRow In dt.Select("")
                        d(CStr(m(1))) = d(CStr(m(2)))
                    Next
                Next
                ' Both writes return a count; if together they are zero the order has no lines and
                ' the whole save is rolled back.
                If pub_DtillWrite(AdoConn1, "TBB180", indeb, a02, svc, "C01") + pub_DtillWrite(AdoConn1, "TBB181", indeb, a02, itm, "C01") = 0 Then Err.Description = fw("錯誤!!無任何明細資料，無法存檔!!") : Err.Raise(1)
                ' All batch rows of this number are deleted and written again, one per non-blank
                ' item line, with A03 counting from 1. Example: lines A, blank, B give A03 1 and
                ' 2.
                SqlP_Exec(AdoConn1, "delete from TBB181GS where A01=?", indeb)
                Dim n As Integer = 0
                For Each d As DataRow In itm.Rows
                    If d.RowState = DataRowState.Deleted OrElse Trim(d("C01") & "") = "" Then Continue For
                    n += 1
                    ' C02 is the warehouse, C03 the uppercased GS1 and C04 GS2 when those columns
                    ' exist, C07 the quantity; the remaining columns get fixed empty or zero
                    ' values.
                    SqlP_Exec(AdoConn1, "insert into TBB181GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,'','',?,0,'','','')", indeb, a02, n,
                              Trim(d("C01") & ""), ComboC63.SelectedValue & "", If(itm.Columns.Contains("GS1"), Trim(d("GS1") & "").ToUpper, ""), If(itm.Columns.Contains("GS2"), Trim(d("GS2") & ""), ""), CDBL_X(d("C02")))
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            TxtA01.Text = indeb
            PrileByCustOK = True : mydtill_Item_Edit = True
            mydt1.Clear()
            ' After an edit or on a filtered form, the current query's from, where and order are
            ' kept and the saved number is added with OR, so the saved order stays in the list.
            If myDataFlag = 2 OrElse my_whereTSQL <> "" OrElse PriByCustOrderID <> "" Then
                mycnStr = " select " & fun_FromTSQL.fun_FormColHand(Me.Name, False) & " " & Pub_SetWhereStr_from(mycnStr) & " " & Pub_SetWhereStr_where(mycnStr) &
                    " or (a.A01=" & SqlInsert(indeb, False) & ") " & Pub_SetWhereStr_order(mycnStr)
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            ' Browse mode is set before the list is filled, so the binding handlers raised by the
            ' reload see browse mode.
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' The saved order is found by its key (number and type) and becomes the current
            ' record.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {indeb, ComboA02.SelectedValue}))
            ' A new salesperson is remembered in pubPreEmp and saved with ini_rw, which subAdd and
            ' linkP read for the next order.
            If ComboC05.SelectedValue IsNot Nothing AndAlso pubPreEmp.Trim <> ComboC05.SelectedValue.ToString.Trim Then
                pubPreEmp = ComboC05.SelectedValue.ToString.Trim
                ini_rw("fang", "sPreEmp", pubPreEmp, True, True)
            End If
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
        Catch ex As Exception
            ' Err.Description holds either the combined validation text raised above or the
            ' message of any other exception, including one rethrown after rollback.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        ' The link reuses the card box's Enter handling by calling its KeyPress handler with a
        ' Return key.
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    Private Sub lblC69_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblC69.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        txtC69.Text = SelectDate(txtC69.Text, "", False, False, False)
    End Sub

    Private Sub linkC45_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC45.LinkClicked
        ' The ship panel opens only in browse mode on a saved order, with today's date in txtOutD.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        txtOutD.Text = Cdays()
        panOut.Visible = True : panOut.BringToFront()
    End Sub

    Private Sub linkC59_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC59.LinkClicked
        TxtC59_DoubleClick(TxtC59, EventArgs.Empty)
    End Sub

    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        If TxtC59.Text.Trim = "" OrElse TxtC60.Text.Trim = "" Then Exit Sub
        ' When the tracking page cannot be opened, the text left in url is shown as the message.
        If Not pub_open_Logistics_http(TxtC59.Text.Trim, TxtC60.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub linkP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkP.LinkClicked
        If myDataFlag = 0 OrElse pubPreEmp.Trim = "" Then Exit Sub
        ' Only in add or edit mode, and only when a previous salesperson is remembered.
        ComboC05.SelectedValue = pubPreEmp.Trim
    End Sub

    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut.VisibleChanged
        ' While the panel is open neither grid takes input; closing it enables them again.
        DataGridView1.Enabled = Not panOut.Visible : DataGridView2.Enabled = Not panOut.Visible
    End Sub

    Private Sub panOut1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut1.VisibleChanged
        DataGridView1.Enabled = Not panOut1.Visible : DataGridView2.Enabled = Not panOut1.Visible
    End Sub

    Private Sub txtOutD_TextChanged(sender As Object, e As EventArgs) Handles txtOutD.TextChanged
        ' Only a full 10-character date is checked, so the label does not change while the user is
        ' still typing.
        If txtOutD.Text.Length = 10 AndAlso txtOutD.Visible Then
            If IsDate(txtOutD.Text) Then
                txtOutD.Text = FormatDay(txtOutD.Text, "yyyy/MM/dd")
                If txtOutD.Text.Trim = Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) Or txtOutD.Text.Trim = "" Then
                    LabelTODAY.Text = ""
                    LabelTODAY.Refresh()
                Else
                    ' "Not this month" needs both a different month and more than 5 days apart;
                    ' otherwise "not today" is shown. Example: a date 3 days back in the previous
                    ' month gets the navy label, not the red one.
                    If txtOutD.Text.Trim.Substring(0, 7) <> Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture).Substring(0, 7) And Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(txtOutD.Text.Trim), Today)) > 5 Then
                        LabelTODAY.ForeColor = Color.Red
                        LabelTODAY.Text = fw("(非當月)")
                        LabelTODAY.Refresh()
                    Else
                        LabelTODAY.ForeColor = Color.Navy
                        LabelTODAY.Text = fw("(非今日)")
                        LabelTODAY.Refresh()
                    End If
                End If
            Else
                LabelTODAY.Text = ""
                LabelTODAY.Refresh()
            End If
        End If
    End Sub

    Private Sub txtOutD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutD.Click
        ' Each click opens the date picker with the current text.
        txtOutD.Text = ShowHelp.SelectDate(txtOutD.Text, "", False, False, False)
    End Sub

    ''' <summary>E-Mail通知: the shipping mail (form "3" of frmSMailMsg) for this order.</summary>
    Private Sub lkMail_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkMail.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim ff As New frmSMailMsg
        ff.Owner = Me
        ' The number is wrapped in single quotes with inner quotes doubled and a comma appended,
        ' e.g. O'K becomes 'O''K',.
        ff.gHelp("'" & Replace(TxtA01.Text.Trim, "'", "''") & "',", "3", "訂單出貨", True, False, "xls", "", "")
    End Sub

    ''' <summary>簡訊通知: the SMS screen for this order.</summary>
    Private Sub linkC170_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC170.LinkClicked
        If myRS.Count = 0 Then Exit Sub
        ' The full stored row is fetched and passed as a one-row table of the same columns, so the
        ' SMS screen sees every column of the order.
        Dim r As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB179", CType(myRS.Current, DataRowView))
        Dim dt As DataTable = r.Row.Table.Clone
        dt.ImportRow(r.Row)
        Dim ff As New frmDSSendMsgX
        ff.Owner = Me
        ff.gHelp("", "", dt, True, False, 1)
    End Sub

    ''' <summary>完工: the current repair order is finished (C45 'Z', shown as 維修完工 in the lists); 取消完工 (cmdOKUn) makes it
    ''' an open repair order (C45 '1') again.</summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click, cmdOKUn.Click
        ' Only in browse mode on a saved order; the sender decides the state: cmdOKUn writes "1",
        ' cmdOK "Z".
        If myDataFlag <> 0 OrElse myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim state As String = If(sender Is cmdOKUn, "1", "Z")
        Try
            SqlP_Exec(AdoConn1, "update TBB179 set C45=? where A01=? and A02=?", state, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            ' Only the state combo is updated; the list is not reloaded.
            ComboC45.SelectedValue = state
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

#Region "網購匯入、收款 (as frmCustOrder)"
    ''' <summary>網購匯入: the web shops' orders into the program (EZRpWork.frmCustOrderInput_API_V2, as the main window's order button), then the list again.</summary>
    Private Sub cmdDeptInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeptInput.Click
        Dim fr1 As New EZRpWork.frmCustOrderInput_API_V2
        ' The parameter is the login id followed by five 0/1 switches, each joined with "/a".
        Dim strPara As String = PubLoginID.Trim() + "/a" + fun_truefalse01(pub_size_color) + "/a" + fun_truefalse01(Pub_USE_XYZ012) + "/a" +
            fun_truefalse01(Pub_USE_XYZ013) + "/a" + fun_truefalse01(XYZ013_SHOWMSG) + "/a" + fun_truefalse01(XYZ012_SHOWMSG)
        Dim strErr As String = ""
        ' A failed import shows its message; the list is reloaded either way.
        If Not fr1.gHelp_EZ(AdoConn1, strPara, strErr) Then MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
        fr1.Dispose()
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>報價單匯入 (cmdOD, TBB009L) / 國外報價單匯入 (cmdODEn, TBB009Q): the open quotation picked becomes an order, dated today
    ''' (frmCustOrder.PickQuotationToOrder), and the order screen shows it.</summary>
    Private Sub cmdOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOD.Click, cmdODEn.Click
        panOut1.Visible = False
        Dim A02 As String = ""
        ' cmdODEn uses "Q" and cmdOD "L"; A02 is filled by the call, and an empty number means
        ' nothing was picked.
        Dim no As String = frmCustOrder.PickQuotationToOrder(If(sender Is cmdODEn, "Q", "L"), CType(sender, Button).Text, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "", A02)
        If no = "" Then Exit Sub
        Dim f As New frmCustOrder
        f.Owner = Me
        f.gHelp(no)
    End Sub

    ''' <summary>訂金收款方式: the deposit's payment method (a TBB009AC code, C90) picked while the ticket is edited.</summary>
    Private Sub LinkLabC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC90.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        ' The lookup must return both code and name with a non-empty code; the code goes to TxtC90
        ' and the name becomes the link's text.
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        TxtC90.Text = a(0).Trim : LinkLabC90.Text = a(1).Trim
    End Sub

    ''' <summary>未收款: the customers' receivables are collected (frmARToReverseAll), as the return screen's payment link; the ticket is shown again.</summary>
    Private Sub LabelPAYC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAYC90.LinkClicked
        ' Only in browse mode on a saved order; the record is shown again afterwards.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim no As String = ""
        Dim f As New frmARToReverseAll
        f.Owner = Me
        f.gHelp(no)
        subShowData(True, False)
    End Sub

    ''' <summary>查看 (銷售單號, C33): the sale the ticket was settled as.</summary>
    Private Sub linkC33_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkC33.LinkClicked
        ' The sale number is kept in the link's Tag; with no number nothing opens.
        If linkC33.Tag & "" = "" Then Exit Sub
        Dim f As New frmDailySale
        f.Owner = Me
        f.gHelp(linkC33.Tag & "", False, False, "", "")
    End Sub

    ''' <summary>收款方式: the ticket's payment method (a TBB009AC code, C47, kept in LabelC46 as frmDailySale keeps it) picked while the ticket is edited.</summary>
    Private Sub LabC37_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC37.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        ' The code is kept in LabelC46, which cmdUpdate copies into C47 when it is not empty.
        LabelC46.Text = a(0).Trim : LabC37.Text = a(1).Trim
    End Sub

    ''' <summary>A new ticket date (a whole yyyy/MM/dd) while the ticket is edited: the promotions of that day (fun_折扣活動 takes the
    ''' date) are checked again for the lines, as a new customer checks them (as frmCustOrderDelete).</summary>
    Private Sub TxtC01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
        ' Only complete valid dates in add or edit mode; partial typing does not run promotions.
        If myDataFlag = 0 OrElse TxtC01.Text.Length <> 10 OrElse Not IsDate(TxtC01.Text) Then Exit Sub
        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Enter in a phone box of the orderer or the recipient, while the ticket is edited and has no customer yet, takes the
    ''' customer with that number (TBA037 C08/C09 for the mobile boxes, C07 for the phone boxes, the columns the boxes are filled from).</summary>
    Private Sub TxtC50_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC50.KeyUp, TxtC51.KeyUp, TxtC40.KeyUp, TxtC41.KeyUp
        Dim t As TextBox = CType(sender, TextBox)
        ' Enter only, in add or edit mode, with a number typed and no customer already in TxtC04.
        If e.KeyCode <> Keys.Enter OrElse myDataFlag = 0 OrElse t.Text.Trim = "" OrElse TxtC04.Text.Trim <> "" Then Exit Sub
        Dim no As String
        If t Is TxtC50 OrElse t Is TxtC40 Then
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C08=? or C09=?", t.Text.Trim, t.Text.Trim)
        Else
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C07=?", t.Text.Trim)
        End If
        If no = "" Then Exit Sub
        ' A found customer is loaded as if its code had been typed in TxtC04, then totals are
        ' recomputed.
        DailyDaleGetCustomerData(no, True)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>出貨 (the panel 直接出貨 opens): the ticket shown goes out on the panel's date, C68 實際出貨日, and its state C45
    ''' becomes 'Z' (維修完工 in the lists).</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        If myDataFlag <> 0 OrElse myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' The ship date must pass ChackDay before anything is written; on failure the panel stays
        ' open with the message.
        Dim msg As String = ChackFun.ChackDay(txtOutD.Text, "出貨日期", True)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            ' One update sets state "Z" and the ship date C68 together; the panel closes and the
            ' record is shown again.
            SqlP_Exec(AdoConn1, "update TBB179 set C45='Z',C68=? where A01=? and A02=?", txtOutD.Text.Trim, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            panOut.Visible = False
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>多種支付: the kinds paid (cash, card, stored value) are picked in PanelCA.</summary>
    Private Sub rbsu6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbsu6.CheckedChanged
        ' PanelCA shows only while this payment option is checked.
        PanelCA.Visible = rbsu6.Checked
    End Sub

    ''' <summary>訂金: the whole total as deposit, or none again, as the double-click on the card and stored-value amounts.</summary>
    Private Sub LinkLabel46_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel46.LinkClicked
        If txtC46.ReadOnly Then Exit Sub
        ' A nonzero deposit goes back to 0, and a zero deposit becomes the whole total. Example:
        ' total 1200 and deposit 0 gives 1200; clicking again gives 0.
        txtC46.Text = If(CDBL_X(txtC46.Text) <> 0, "0", FormatRound(TxtC15.Text, False, False))
        SamMoney(False, False, True)
    End Sub
#End Region
End Class
