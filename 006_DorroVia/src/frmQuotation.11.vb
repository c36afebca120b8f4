' Handles clicks in the quotation form's two item grids, where DataGridView1 is bound to mydt2
' (the service and product lines) and DataGridView2 is bound to mydt3 (the materials tied to
' them). A click in column 0 of DataGridView1 deletes a line and its linked materials, the ColFlag
' column edits a per-line flag, and the ColC43 column picks extra items to attach to a line. After
' a line changes, SamMoney recalculates the totals and Fun_App.service_use_ch_color recolours both
' grids. myDataFlag, shared with the rest of the form, is 0 outside edit mode and decides what
' each click may do.
Imports EZTSlogic.ClassDB
Imports EZInvoice.EINV_METHOD
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the action from the clicked column index and always acts on the rows of mydt2, so
    ''' the grid's row order must match mydt2's row order.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A click on the header row gives a RowIndex of -1 and does nothing.
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0 '=========刪除列
                ' Lines can only be deleted in edit mode, when myDataFlag is not 0.
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)

                ' When only one row is left and its C01 is empty, it is the blank placeholder row
                ' and there is nothing to delete.
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")

                ' The confirmation shows language text 1219, the line's name and its C01 code in
                ' brackets, and anything other than OK cancels the delete.
                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                ' C20 is the key that links this line to its material rows in mydt3.
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                '!!!!POS 服務用料 需判定是否套組商品移除!!!!!
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                '!!!POS 全域 服務用料 已經移除!!!
                If HaveItem05 = True Then
                    ' DataGridView2 is rebound to mydt3 only when HaveItem05 comes back True.
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                ' The last row is cleared instead of removed, so the grid always keeps one
                ' editable row, with the discount-like C07 reset to 100 and the quantity C22 reset
                ' to 1.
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


                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    ' With more than one row, the row is removed and Fun_App.comp_start is run
                    ' again over both tables, both grids and the combo boxes.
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

                ' The flag dialog gets the line's code, its name and its current flag, and
                ' ColC14Value is passed so the dialog can return the new value in it.
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)


                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    ' Outside edit mode the flag is saved to TBB010L at once, using the document
                    ' number in TxtA01 and the line's A03. In edit mode only the in-memory row
                    ' changes.
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        ' Single quotes in the flag are doubled so the value stays one SQL string
                        ' literal.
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
                ' Items can only be attached to a line that has a C01 code.
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    ' The picker fills TmpDt with the chosen items. It is closed and disposed at
                    ' once, because only TmpDt and the returned flag are used after that.
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        ' The chosen items are added to mydt3 under the clicked line's C20 and
                        ' C01, and after that the remarks and totals are brought up to date.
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
    ''' Having an empty handler attached stops the grid from showing its default error dialog when a
    ''' cell value cannot be formatted or parsed.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub


    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' Unlike DataGridView1, this grid ignores every click outside edit mode, including the
        ' header help.
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                ' A click on the column-0 header shows a usage hint: double-click a name row to
                ' add several products at once, and a green unit price can be typed in directly.
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")

                    Exit Sub
                End If
                ' 再商品新增方法(SaleItemAdd)內設定，不使用這邊開啟

        End Select

    End Sub

End Class
