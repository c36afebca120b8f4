Partial Public Class frmCustOrder

#Region "商品明細 (as frmQuotation)"
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0 '=========刪除列
                ' Deleting is allowed only while myDataFlag is non-zero; the DataGridView2 handler
                ' below treats 0 as "not editing" too.
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' The grid always keeps at least one row, so a single row with a blank item code
                ' is the empty entry row and there is nothing to delete.
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)

                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")

                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                ' ColC20 of the item row links it to its service materials in mydt3; the same
                ' value is used when materials are attached under ColC43.
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                '!!!!POS 服務用料 需判定是否套組商品移除!!!!!
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                '!!!POS 全域 服務用料 已經移除!!!
                If HaveItem05 = True Then
                    ' Rebind the materials grid only when the call reports that materials were
                    ' actually removed.
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                ' The last remaining row is reset to entry defaults (quantity 1) instead of
                ' removed, so the grid keeps its single entry row.
                If mydt2.Rows.Count = 1 Then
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


                    ' Only this path changes the row count, so only it rebuilds through
                    ' comp_start; the reset path above keeps the row.
                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    Fun_App.comp_start(mydt2, mydt3, Fun_Days.AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, CYC05V, Me.ComboC63.SelectedValue, True, True, True, 1)
                End If
                '刷新金額
                SamMoney(True, True, True)
                Fun_App.service_use_ch_color(DataGridView1, DataGridView2, False)


            Case ColFlag 'C14
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub

                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)


                ' A False return from the dialog leaves the row and the database untouched.
                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    ' When myDataFlag is 0, the new flag is written to TBB010L at once for this
                    ' quotation (A01) and line (A03). Otherwise only the in-memory row changes.
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        ' Single quotes are doubled so the flag value cannot end the SQL string
                        ' literal early.
                        Dim ssss As String = " Update TBB010L set C14='" & Replace(ColC14Value, "'", "''") & "'"
                        ssss += String.Format(" where A01={0}", Fun_Days.SqlInsert(TxtA01.Text, False))
                        ssss += String.Format(" and A03={0}", Fun_Days.SqlInsert(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColA03), True))
                        Fun_Days.AdoConn1.objCmd.CommandText = ssss
                        Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                    End If
                End If

            Case ColC43 '備註
                ' Materials can only be attached to a row that already has an item code.
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    ' The dialog is released here; the chosen materials remain in TmpDt.
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        Fun_AppSale.SaleItemAdd2_service_item(TmpDt, myC95V, myC01V, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, myA02V, Me.ComboC63.SelectedValue)
                        '處理服務用料補上備註
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                        '服務、商品資料色彩 -------------------------------------------------------------------------------
                        Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
                    End If
                End If
        End Select

    End Sub


    ''' <summary>
    ''' An empty handler keeps the grid from showing its default error dialog when a cell value
    ''' cannot be displayed or parsed.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                ' Clicking the header of column 0 only shows a usage hint.
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")

                    Exit Sub
                End If
                ' 再商品新增方法(SaleItemAdd)內設定，不使用這邊開啟

        End Select

    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' A double-click on the header row is ignored.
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
                    leDaBiCo_dg2 = False
                    ' When PuC274 is "C" the sale-code picker is used, and it can also return
                    ' bundles in lsHelpSX.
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

                        ' Promotions, free items, picked bundles and offtable run only when the
                        ' picker returned no rows in dt.
                        If dt.Rows.Count <= 0 Then
                            Dim myLogDt As New DataTable
                            Dim sLog As String = ""
                            ' Copy then Clear gives an empty table with mydt3's columns, which
                            ' receives the free-item rows produced by the promotion check.
                            myLogDt = mydt3.Copy() : myLogDt.Clear()
                            ' If the promotion check fails, its message is shown and no free items
                            ' are added.
                            If Not fun_折扣活動(AdoConn1, mydt3, myLogDt, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, sLog, False) Then
                                MsgBox_fw(sLog, MsgBoxStyle.OkOnly, "")
                            Else
                                SaleItemAddfree(myLogDt, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(myLogDt, mydt2, ComboC05, DataGridView1, "", 1, "")
                            End If

                            ' Only the sale-code picker fills lsHelpSX, so bundles are added here
                            ' only on that path.
                            If lsHelpSX Is Nothing = False Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)
                            offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        End If
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                        Timer1.Enabled = True
                        TimerFIX.Enabled = True

                        Me.leSeleLock = True
                        dg2_DataBindingComplete_sub()
                    End If
                Catch ex As Exception
                    MsgBox(Err.Description)
                Finally
                    ' The flag is cleared while the lines are rebuilt and set back here, so it
                    ' returns to True even if a step above throws.
                    leDaBiCo_dg2 = True
                End Try

            Case ItemColC17
                If myDataFlag = 0 Then Exit Sub

                Try
                    lb = frmItemSelectAll.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, True, ComboC63.SelectedValue, False)
                    If lb Then
                        Call Me.Refresh()
                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAddGroupTest(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)

                        Dim myLogDt As New DataTable
                        Dim sLog As String = ""
                        myLogDt = mydt3.Copy() : myLogDt.Clear()
                        If Not fun_折扣活動(AdoConn1, mydt3, myLogDt, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, sLog, False) Then
                            MsgBox_fw(sLog, MsgBoxStyle.OkOnly, "")
                        Else
                            SaleItemAddfree(myLogDt, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                            SaleCodeAdd2free(myLogDt, mydt2, ComboC05, DataGridView1, "", 1, "")
                        End If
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
                ' A salesperson can only be set on a line that has an item code.
                If Trim(dr(ItemColC01)) = "" Then Exit Sub
                lsHelp = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC63, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                ' The help result is fields joined by "|_|", with the code at index 0 and the name
                ' at index 1.
                lsHelpS = Split(lsHelp, "|_|")
                ' A blank code clears the salesperson on this row only.
                If Trim(lsHelpS(0)) = "" Then
                    dr(ItemColC05) = "" : dr(ItemColC05Name) = ""
                    Exit Sub
                End If

                If mydt3.Rows.Count = 1 Then
                    dr(ItemColC05) = lsHelpS(0)
                    dr(ItemColC05Name) = lsHelpS(1)
                Else '多的
                    Dim I As Integer = 0
                    ' If the row count from grouping by C05 is above 1, only the clicked row
                    ' changes; otherwise staff are asked whether every line should get this
                    ' salesperson.
                    datatable_group(mydt3, I, "C05")
                    If I > 1 Then
                        dr(ItemColC05) = lsHelpS(0)
                        dr(ItemColC05Name) = lsHelpS(1)
                    Else
                        If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                            For I = 0 To mydt3.Rows.Count - 1
                                dr = mydt3.Rows(I)
                                ' Lines with no item code keep their blank salesperson.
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

                ' The price dialog opens only for a cell coloured SelectColor. Totals are
                ' recomputed only when setPrice reports a change.
                If DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SelectColor Then
                    Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                    If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
                End If
            Case ItemColImage
                Dim xpath As String = Apppath & "\Image\Item"
                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                ' No separator or extension is added, so item code A001 looks for the file
                ' Apppath\Image\ItemA001.
                Dim mypic As String = xpath & dr(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then
                    Call frmLoadImage.gHelp(mypic)
                End If

            ' Column 9 holds the batch number and ItemCol有效日 the expiry date.
            Case 9, ItemCol有效日 '效期
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = Nothing
                ' The row is taken from the grid's current row, and the reads and writes below use
                ' it too.
                dr = mydt3.Rows(DataGridView2.CurrentRow.Index)

                ' 組合
                If Trim(dr(ItemColC17).ToString()) <> "" Then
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

                ' When the row already has a batch or expiry, this OR branch keeps that stock
                ' record in the list even if its C01 is 0, so the current choice can still be
                ' picked.
                If s9.Trim() <> "" Or s10.Trim() <> "" Then
                    sSql2 = sSql2 & String.Format(" or ( a.A01={0} and a.A03={1} and a.A04={2} and a.A05={3})", SqlInsert(s009, False), SqlInsert(dx_house, False), SqlInsert(s9, False), SqlInsert(s10, False))
                End If
                lsHelpS = Split(ShowHelp.GetHelp("TBB005GS_POS", "COL8", sSql2, "", "", "", True, Nothing, "", ""), "|_|")
                ' Only an 8-field result is applied: field 3 is the batch, 4 the expiry date and 7
                ' the stock quantity. Any other count leaves the row unchanged.
                If lsHelpS.Length = 8 Then
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = Trim(lsHelpS(3))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日) = Trim(lsHelpS(4))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColINV) = CDBL_X(lsHelpS(7))
                    ' Stock colours are redrawn because the INV value of the row has just changed.
                    STKCOLOR(myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me, True, mydt3)
                End If
            Case Else
                Return
        End Select
    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' While myDataFlag is 0 none of these handlers act, so cell colors, edit mode and
        ' validation are all left alone.
        If myDataFlag = 0 Then Return

        With DataGridView2
            Select Case e.ColumnIndex
                ' The column fields are Object, so this match is late bound, and one still set to
                ' Nothing compares equal to column 0. The first matching case wins if two fields
                ' hold the same index.
                Case ItemColC01Name, ItemColC05Name, 9, ItemCol有效日   '(第五欄為有效日)
                    '「品名、列印名稱、庫存、有效日」，不可修改。
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor

                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    .BeginEdit(True)

                Case ItemColC04                                          '單價
                    ' With PuC951 "A" the unit price cell keeps the row color and edit mode is not
                    ' started.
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

                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    ' Equal values get the unlocked color at once. Both cells must hold a value,
                    ' because ToString is called on Value directly.
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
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
                    ' Only the back color differs between the branches above. Edit mode starts in
                    ' every case.
                    .BeginEdit(True)

                Case Else
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With

    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Return

        With DataGridView2
            ' Every column is reset to the row color on leave, not only the editable ones.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor

            Select Case e.ColumnIndex
                '品號改為唯讀
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Passing validation on any cell clears the whole row's error text.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        ' Empty input skips every check below and is accepted.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ItemColC02 '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    ' e.Cancel keeps focus in the cell, and CancelEdit reverts the typed text
                    ' before the message box opens.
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
                    ' This assumes grid row e.RowIndex is the same row in mydt3, so grid and table
                    ' order must match.
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    ' Quantity is read from mydt3, not from an unsaved grid edit. For example,
                    ' with quantity -2, a price of 5 is rejected, while -5 or 0 pass.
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
        ' Edits are ignored while myDataFlag is 0, so nothing is recalculated until it is set.
        If myDataFlag = 0 Then Exit Sub
        ' Cleared for the whole edit. The Finally block sets it back to True only when
        ' leDBBiCo_dg2_Scroll is True, even if an exception was thrown.
        leDaBiCo_dg2 = False

        Try


            ' Only these four columns trigger recalculation. Edits to any other column leave the
            ' row untouched.
            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' A non-numeric entry has already been forced to 0, so the product cannot fail
                    ' on text. For example, C03 50 × C02 3 × C06 90/100 = 135, then rounded to
                    ' intRound_金額 places.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)


                    ' Inside this case the column is always ItemColC02, so b always ends up False.
                    Dim b As Boolean
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If

                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)

                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False

                    ' The result is not checked, and the handler carries on either way.
                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    Dim dtfree3 As New DataTable
                    Dim dt_msg3 As String = ""
                    ' Copy followed by Clear leaves an empty table with mydt3's columns, ready to
                    ' receive the free rows.
                    dtfree3 = mydt3.Copy
                    dtfree3.Clear()
                    ' In this case the promotion check always runs. The other three cases run it
                    ' only when PuC957 is "A".
                    If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                        MsgBox_fw(dt_msg3)
                    Else
                        If dtfree3.Rows.Count > 0 Then
                            ' Free rows go into both mydt3 and mydt2, so the two grids stay in
                            ' step.
                            SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                            SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                        End If
                    End If

                    ' Runs after the free items are added, so the total includes them.
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0

                    ' Changing C03 resets C06 to 100, meaning no discount. A zero C03 gives 0.
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If

                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0

                    ' When C03 or C02 is 0 there is no ratio to compute, so C06 is set to 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            ' The ratio is rounded to 2 places before the ×100. For example, C04
                            ' 100, C02 3 and C03 50 give 0.6667, which becomes 0.67 and then 67.
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If
                    End If


                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0

                    ' A C06 of 0 sets the amount straight to 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If

                    End If

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception

        Finally
            If leDBBiCo_dg2_Scroll = True Then leDaBiCo_dg2 = True
        End Try

    End Sub

    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        ' Keys are ignored when myDataFlag is 0, when the grid is empty, or when no row is
        ' current.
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

    Private Sub DataGridView2_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case 0   ''Button ''1200 項目說明：
                    If myDataFlag = 0 Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    ' With only one line left and no product code on it, there is nothing to
                    ' clear, so the handler stops before asking.
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim s As String
                    s = LanguageText("1219", "") & strNewLine
                    s = s & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "，"
                    s = s & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim & "]"
                    Dim strcodeB As String
                    strcodeB = MsgBox_fw(s, MsgBoxStyle.OkCancel, "")
                    ' 1 is the OK answer of the OkCancel box, so Cancel leaves the line untouched.
                    If strcodeB = 1 Then
                        ' The last remaining line is blanked rather than removed, so the grid
                        ' always keeps one editable row. C06 resets to 100 while the other numeric
                        ' columns reset to 0.
                        If mydt3.Rows.Count = 1 Then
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
                            mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                            Dim message As String = ""
                            Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, message, Me.ComboC63.SelectedValue, True, True, True, 1)

                            Dim mydtfree As New DataTable
                            Dim MSGfree As String = ""
                            ' Copying mydt3 and then clearing it gives an empty table with the
                            ' same columns, which the promotion check fills with free items.
                            mydtfree = mydt3.Copy
                            mydtfree.Clear()
                            '折扣活動第二序號 用料帶出
                            If Fun_Appdef.fun_折扣活動(AdoConn1, mydt3, mydtfree, Me.TxtC53.Text, Me.ComboC63.SelectedValue, Me.TxtC04.Text, MSGfree, False) Then
                                Fun_AppSale.SaleItemAddfree(mydtfree, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", Me.ComboC63.SelectedValue)
                                Fun_AppSale.SaleCodeAdd2free(mydtfree, mydt2, Me.ComboC05, Me.DataGridView1, "", 1, "")
                            Else
                                Fun_Days.MsgBox_fw(MSGfree, MsgBoxStyle.OkOnly, "")
                            End If
                        End If
                        ' This runs after both clearing and deleting, and after free items are
                        ' added, so the service-material notes and totals include them.
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                    End If
                Case ItemColC01 ''"品號"   品號 
                    ' Clicks are ignored while leSeleLock is set or TimerFIX is running, so a
                    ' second lookup cannot open over the first.
                    If leSeleLock Then Exit Sub
                    If TimerFIX.Enabled = True Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim = "" Then Exit Sub
                    ' A line with a C17 value opens the product-group list, and any other line
                    ' opens the single-product list.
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
                    samstr = dg1.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01), mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name), "1", NoteCombo_Value1)
                    If samstr Then
                        Dim mydtNo As String
                        ' When myDataFlag is 0, the new flag is written to the database at once as
                        ' well as to the row. In any other mode it only changes mydt3.
                        If Me.myDataFlag = 0 Then
                            '' 輸入方式 0-輸入  1-查詢
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                            ' A line with a C17 value stores its flag in TBB011LGR and any other
                            ' line stores it in TBB011L. The UPDATE matches the form's A01 and the
                            ' row's A03, and single quotes in the flag are doubled so the text
                            ' stays inside the SQL literal.
                            If Fun_App10.Trim(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) & "") <> "" Then
                                mydtNo = mydtNo + " Update TBB011LGR set C18='" + Replace(NoteCombo_Value1, "'", "''") + "'"

                            Else
                                ''修改自動轉存到異動資料檔
                                mydtNo = mydtNo + " Update TBB011L set C18='" + Replace(NoteCombo_Value1, "'", "''") + "'"
                            End If
                            mydtNo = mydtNo + String.Format(" where A01={0}", SqlInsert(Me.TxtA01.Text, False))
                            mydtNo = mydtNo + String.Format(" and A03={0}", SqlInsert(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColA03), True))
                            AdoConn1.objCmd.CommandText = mydtNo
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                        End If
                    End If
            End Select
        Catch ex As Exception
        Finally
            ' The lock is cleared on every exit path, including early Exit Sub and exceptions, so
            ' the grid never stays locked.
            leSeleLock = False
        End Try
    End Sub

    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Rows past the end of mydt3, such as the new-row line, have no data behind them.
        If e.RowIndex > mydt3.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                ' A blank name in the first row means the grid holds no items yet, so the hint to
                ' add one is shown.
                If mydt3.Rows(0).Item(ItemColC01Name).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增商品")


                ElseIf mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim

                End If
            Catch ex As Exception
                ' The error text becomes the tooltip instead of being raised.
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            Finally
                ' Reset on every path, including errors.
                leSeleLock = False
            End Try
        End If

    End Sub
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt2.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt2.Rows(0).Item(ColC01Name).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增服務")


                ElseIf mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim
                End If
            Catch ex As Exception
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            End Try
        End If

    End Sub
    ''' <summary>
    ''' On leaving the box, non-numeric text (a lone "-" too) becomes 0 and a positive amount is
    ''' negated, so the box never keeps a positive value.
#End Region
End Class
