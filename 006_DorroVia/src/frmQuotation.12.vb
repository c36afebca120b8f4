' Handles double-clicks on the quotation's item grid (DataGridView2, backed by mydt3) by branching
' on the clicked column. The item-code and group columns open an item picker and add the chosen
' lines. They then run fun_折扣活動 and merge the lines it returns into both mydt3/DataGridView2 and
' mydt2/DataGridView1, then refresh totals, colours and header sums. The salesperson, price and
' batch/expiry columns edit the clicked row in place, and the image column opens the item's
' picture file. Every branch except the image one exits at once when myDataFlag is 0.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form


    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' Header-row clicks give a RowIndex of -1, and every branch below indexes mydt3 or the
        ' grid by row, so they are dropped here.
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
                    ' leDaBiCo_dg2 stays False while lines are added and is also passed into
                    ' SaleItemAdd; the Finally block sets it back to True even when adding throws.
                    leDaBiCo_dg2 = False
                    ' PuC274 "C" picks the sale-code picker, which fills lsHelpS and lsHelpSX.
                    ' Otherwise the item picker fills lsHelpS and may also put rows into dt.
                    If PuC274 = "C" Then
                        Dim fsd As New frmDailySaleSaleCode2
                        fsd.Owner = Me : lb = fsd.gHelp(lsHelpS, lsHelpSX, "1", "", "", False, True, "False", "", Name) : fsd.Close() : fsd.Dispose()
                    Else
                        Dim fs As New frmItemSelectAll
                        fs.Owner = Me : lb = fs.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, False, ComboC63.SelectedValue, False) : fs.Close() : fs.Dispose()
                    End If
                    If lb Then
                        Call Me.Refresh()
                        ' isim ends up False on both paths, so the dt count does not change what
                        ' SaleItemAdd receives.
                        Dim isim As Boolean = False
                        If dt.Rows.Count > 0 Then
                            isim = False
                        Else
                            isim = False
                        End If

                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAdd(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, isim, "", 1, strEmpID, ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)

                        ' The discount step, group lines and offtable run only when the picker
                        ' left dt empty. The totals and colour refresh after this block still runs
                        ' in both cases.
                        If dt.Rows.Count <= 0 Then
                            Dim myLogDt As New DataTable
                            Dim sLog As String = ""
                            ' Copy followed by Clear gives myLogDt the same columns as mydt3 but
                            ' no rows, so it holds only the lines that fun_折扣活動 produces.
                            myLogDt = mydt3.Copy() : myLogDt.Clear()
                            ' On failure, sLog carries the message that is shown. On success, the
                            ' lines in myLogDt are added to the item table and grid and to
                            ' mydt2/DataGridView1.
                            If Not fun_折扣活動(AdoConn1, mydt3, myLogDt, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, sLog, False) Then
                                MsgBox_fw(sLog, MsgBoxStyle.OkOnly, "")
                            Else
                                SaleItemAddfree(myLogDt, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(myLogDt, mydt2, ComboC05, DataGridView1, "", 1, "")
                            End If

                            ' lsHelpSX can only be filled by the sale-code picker above, so on the
                            ' item-picker path this is normally skipped.
                            If lsHelpSX Is Nothing = False Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)
                            offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        End If
                        ' SamMoney recomputes the amounts before colours and header sums are
                        ' redrawn from the updated tables.
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                        Timer1.Enabled = True
                        TimerFIX.Enabled = True

                        Me.leSeleLock = True
                        dg2_DataBindingComplete_sub()
                    End If
                Catch ex As Exception
                    ' Err.Description holds the message of the exception just caught.
                    MsgBox(Err.Description)
                Finally
                    leDaBiCo_dg2 = True
                End Try

            Case ItemColC17
                If myDataFlag = 0 Then Exit Sub

                Try
                    ' Same item picker as above, but with the eleventh argument True. The result
                    ' goes to SaleItemAddGroupTest instead of SaleItemAdd, and the empty Catch
                    ' below means any error here ends the branch with no message.
                    lb = frmItemSelectAll.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, True, ComboC63.SelectedValue, False)
                    If lb Then
                        Call Me.Refresh()
                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAddGroupTest(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)

                        Dim myLogDt As New DataTable
                        Dim sLog As String = ""
                        myLogDt = mydt3.Copy() : myLogDt.Clear()
                        ' Unlike the item-code branch, the discount step here runs every time,
                        ' whatever dt holds.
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
                ' Blank lines (no item code) cannot take a salesperson.
                If Trim(dr(ItemColC01)) = "" Then Exit Sub
                lsHelp = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC63, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                ' The help reply is split on "|_|", with index 0 the code and index 1 the name.
                ' For example, "S01|_|Amy" gives {"S01", "Amy"}.
                lsHelpS = Split(lsHelp, "|_|")
                ' Choosing a blank code clears the salesperson on the clicked row only.
                If Trim(lsHelpS(0)) = "" Then
                    dr(ItemColC05) = "" : dr(ItemColC05Name) = ""
                    Exit Sub
                End If

                ' With a single row there is nothing else to update, so no question is asked.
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
                                ' Blank lines are skipped so they stay without a salesperson.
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

                ' The price dialog opens only for cells coloured SelectColor. Totals are
                ' recomputed only when setPrice returns True.
                If DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SelectColor Then
                    Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                    If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
                End If
            Case ItemColImage
                ' No separator is added before the item code, so code X01 gives
                ' Apppath\Image\ItemX01. Nothing happens when that file is missing.
                Dim xpath As String = Apppath & "\Image\Item"
                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                Dim mypic As String = xpath & dr(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then
                    Call frmLoadImage.gHelp(mypic)
                End If

            Case 9, ItemCol有效日 '效期
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = Nothing
                ' This branch reads CurrentRow rather than e.RowIndex. Rows with a ItemColC17
                ' value are refused because no batch list is offered for them.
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
                ' With an item code present, the filter keeps rows for that item (A01) in the
                ' current house (A03) whose C01 is not 0.
                If (s009.Trim() = "") Then
                    Exit Sub
                Else
                    ' 不含庫存為 0 ?? C01<>0
                    sSql2 = String.Format(" and a.A01={0} and a.A03={1} and a.C01<>0", SqlInsert(s009, False), SqlInsert(dx_house, False))
                End If

                ' If the row already has a batch or expiry, an OR clause also lists that exact
                ' A04/A05 pair even when its C01 is 0. For example, item P1 with batch B7 adds "or
                ' (a.A01='P1' … a.A04='B7' …)".
                If s9.Trim() <> "" Or s10.Trim() <> "" Then
                    sSql2 = sSql2 & String.Format(" or ( a.A01={0} and a.A03={1} and a.A04={2} and a.A05={3})", SqlInsert(s009, False), SqlInsert(dx_house, False), SqlInsert(s9, False), SqlInsert(s10, False))
                End If
                lsHelpS = Split(ShowHelp.GetHelp("TBB005GS_POS", "COL8", sSql2, "", "", "", True, Nothing, "", ""), "|_|")
                ' Only a reply of exactly eight fields is applied. Fields 3, 4 and 7 go to column
                ' 9, the expiry column and ItemColINV, then STKCOLOR recolours the grid.
                If lsHelpS.Length = 8 Then
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = Trim(lsHelpS(3))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日) = Trim(lsHelpS(4))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColINV) = CDBL_X(lsHelpS(7))
                    STKCOLOR(myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me, True, mydt3)
                End If
            Case Else
                ' Double-clicks on any other column do nothing.
                Return
        End Select
    End Sub
End Class
