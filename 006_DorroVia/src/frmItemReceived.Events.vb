' Event handlers for the goods receipt form: its two grids, its buttons and its entry boxes.
' myDataFlag gates them: 0 means only viewing, while add1 sets it to 1 and cmdEdit sets it to 2,
' and most handlers refuse to change anything at 0. Item lines live in mydt2 behind DataGridView1,
' and fee or expense lines live in mydt3 behind DataGridView2. Edits pass through CellValidating,
' which checks numbers, and then CellValueChanged, which fills in amounts before SamMoney
' recomputes the totals. Items arrive through SaleCodeAdd (from a scan, a picked list or purchase
' order lines) and expense codes arrive through AddCostCodes.
Partial Public Class frmItemReceived

    ' Handlers as the same controls of frmBOM and frmPurchase (sibling forms of the same layout) have them,
    ' and those of frmItemReceived2 (the same receipt table) for the record cycle.

    ' as in frmBOM.6.vb
    Private Sub Cbarcode_Click(sender As Object, e As EventArgs) Handles Cbarcode.Click
        ' Only a receipt that already has a number can use this; the number is handed to
        ' frmBarcode2 through its TextBoxIN box before the form is shown modally.
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim frm As New frmBarcode2
        frm.Owner = Me
        frm.TextBoxIN.Text = TxtA01.Text
        frm.ShowDialog()
    End Sub

    ' as in frmBOM.7.vb
    Private Sub CheckBox2_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' The Tag flips between "A" and "B", and the caption follows it; a Tag that is neither,
        ' such as Nothing, falls to the Else branch and becomes "A". TxtIn_KeyPress passes this
        ' Tag and caption to fun_TSQL_ItemBaCode to decide how typed text is looked up.
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B"
            CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A"
            CheckBox2.Text = fw("商品條碼")
        End If
    End Sub


    ' as in frmBOM.5.vb
    Private Sub DataGridView1_CellDoubleClick( _
       ByVal sender As Object, _
       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim CodeStr As String
        Dim strmsg As String
        If e.RowIndex >= 0 Then ' 顯示 Table 資料 
            Select Case e.ColumnIndex
                Case ColImage
                    ' The file name is the text in column 2 of the clicked mydt2 row, appended
                    ' straight after "Item" with no extension added; if no such file exists the
                    ' double click does nothing.
                    CodeStr = Apppath & "\Image\Item" & mydt2.Rows(e.RowIndex).Item(2)
                    If My.Computer.FileSystem.FileExists(CodeStr) Then
                        Call frmLoadImage.gHelp(CodeStr)
                    End If
                Case ColC01Name
                    ' Double-clicking the item name adds several items at once (the hint of the header click).
                    If myDataFlag = 0 Then Exit Sub
                    Dim pvAryString() As String = Nothing
                    Dim pvOutCode As String = ""
                    ' The picker is given the receipt kind (ComboA02) and the warehouse
                    ' (ComboC18). pvOutCode comes back holding a supplier code, or blank when the
                    ' pick carries none.
                    If frmItemSelectAll.gHelp(pvAryString, "1", "2", ComboA02.SelectedValue, pvOutCode, ComboC18.SelectedValue, False, "", Me, Nothing, False, "", False) Then
                        ' Each picked item is added with quantity 1, price 0 and a blank lot, and
                        ' merging is on, so an item already listed with a blank lot gets its
                        ' quantity raised by 1 instead of a new line.
                        SaleCodeAdd(pvAryString, pvOutCode, Nothing, False, 1, 0, "", "", "", True)
                        ' The supplier is replaced only when the pick returned one, but the name
                        ' lookup on the next line runs either way, so the link text always matches
                        ' whatever code the box holds.
                        If pvOutCode <> "" Then TxtC02.Text = pvOutCode
                        LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
                        ' With still no supplier, the supplier linked (TBA006Item) to the first
                        ' picked item code is taken, when there is one.
                        If TxtC02.Text.Trim = "" Then getsupinbarcode("A", pvAryString(0))
                        dg1_DataBindingComplete_sub()
                    End If
                    ' This runs even when the pick was cancelled, so the totals are simply
                    ' recomputed from the lines as they stand.
                    SamMoney(prosum, allsum)
            End Select
        End If
    End Sub







    ''' <summary>
    ''' The delete column removes a line (the only line is blanked instead); the flag column sets the
    ''' line's flag (frmQuotationFlag2), written at once to TBB015.C13 when the receipt is only viewed.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Header clicks (row -1) and the grid's extra row beyond mydt2 are ignored; the grid row
        ' index is used directly as the mydt2 row index.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        ' A single line with no item is the empty starting line, so neither deleting nor flagging
        ' applies to it.
        If mydt2.Rows.Count = 1 AndAlso Trim(r(ColC01) & "") = "" Then Exit Sub
        Select Case e.ColumnIndex
            Case ColDel
                If myDataFlag = 0 Then Exit Sub
                If MsgBox_fw(MBastIn.LanguageText("1219", "是否要移除「") & strNewLine & r(ColC01Name) & "，[" & Trim(r(ColC01) & "") & "]", MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
                ' The last line is blanked in place rather than removed, so the grid always keeps
                ' one row to enter into.
                If mydt2.Rows.Count = 1 Then
                    For Each c As DataColumn In mydt2.Columns
                        If c.Ordinal = ColDel Then Continue For
                        ' String columns become "", value types become their default (0 for
                        ' Double, False for Boolean), and other types become DBNull. The delete
                        ' column is skipped so its "DL" button text stays.
                        r(c) = If(c.DataType Is GetType(String), CObj(""), If(c.DataType.IsValueType, Activator.CreateInstance(c.DataType), DBNull.Value))
                    Next
                Else
                    mydt2.Rows.RemoveAt(e.RowIndex)
                End If
                SamMoney(prosum, allsum)
            Case ColFlag
                Dim f As New frmQuotationFlag2 With {.Owner = Me}
                Dim flag As String = r(ColFlag) & ""
                ' The current flag goes in and comes back changed; a cancelled dialog leaves the
                ' line alone. Unlike delete, this works while only viewing.
                If Not f.gHelp(r(ColC01), r(ColC01Name), "0", flag) Then Exit Sub
                r(ColFlag) = flag
                ' While viewing, the new flag is written straight to the stored line, matched by
                ' receipt number, kind and line sequence (A03). While adding or editing it only
                ' changes mydt2.
                If myDataFlag = 0 Then SqlExecP(AdoConn1, "Update TBB015 set C13=? where A01=? and A02=? and A03=?", flag, TxtA01.Text, ComboA02.SelectedValue & "", CDBL_X(r(ColA03)))
        End Select
    End Sub

    ''' <summary>Entering an editable cell (quantity, price, amount, lot) colours it and starts editing; the pick columns get the pick colour.</summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Colours and edit mode apply only while adding or editing, and never to the header row.
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColC01Name, Col有效日
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            Case ColC04, ColC05, ColC07, Col批號
                DataGridView1.DefaultCellStyle.SelectionBackColor = UnLockColor
                ' The cell's own Style keeps this colour after the selection colour changes, until
                ' CellLeave sets it back to white.
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                ' BeginEdit(True) selects the whole value, so typing replaces it instead of
                ' appending.
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error that CellValidating set once the cell has passed.
        If e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Quantity, price and amount take numbers only (half-width).</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' An empty entry is let through; CellValueChanged later turns the non-numeric value into
        ' 0.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString().Length = 0 Then Exit Sub
        Dim what As String
        Select Case e.ColumnIndex
            Case ColC04 : what = "進貨數量"
            Case ColC05 : what = "進貨單價"
            Case ColC07 : what = "金額"
            Case Else : Exit Sub
        End Select
        ' Only quantity, price and amount reach this check; any value IsNumeric_X accepts passes.
        If IsNumeric_X(e.FormattedValue.ToString) Then Exit Sub
        Dim srtMsg As String = fw("錯誤!!" & what & "，請輸入數值，勿輸入全形字體。")
        DataGridView1.Rows(e.RowIndex).ErrorText = srtMsg
        ' Cancelling keeps the focus in the cell, and CancelEdit puts back the value it had before
        ' the edit.
        e.Cancel = True
        DataGridView1.CancelEdit()
        MsgBox_fw(srtMsg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A changed quantity or price gives the line's amount (C07 = C04 x C05, as SaleCodeAdd sets it); the totals follow.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Nothing happens while viewing, before leDaBiCo_dg1 is True, or for rows outside mydt2.
        If myDataFlag = 0 OrElse Not leDaBiCo_dg1 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case ColC04, ColC05
                If Not IsNumeric(r(ColC04)) Then r(ColC04) = 0
                If Not IsNumeric(r(ColC05)) Then r(ColC05) = 0
                ' Blank or non-numeric quantity or price are set to 0 first, so CDbl cannot fail.
                ' For example, quantity 3 and price 12.5 give an amount of 37.5, rounded by RoundS
                ' to intRound places.
                r(ColC07) = RoundS(CDbl(r(ColC04)) * CDbl(r(ColC05)), intRound)
            Case ColC07
                ' A typed amount stands as entered and is not derived from quantity and price; it
                ' is replaced only when quantity or price changes again.
                If Not IsNumeric(r(ColC07)) Then r(ColC07) = 0
            Case Else
                Exit Sub
        End Select
        SamMoney(prosum, allsum)
    End Sub

    ' as in frmPurchase.Events.vb
    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        ' A grid top of 55 marks the enlarged state. From there it returns to just under TxtIn
        ' (TxtIn's top + 45) with the normal image height; otherwise it moves up to 55, fills the
        ' form and uses the large image height.
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, ColImage, True)
        End If
    End Sub

    ' as in frmBOM.7.vb
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        '轉換成按鈕
        dg_type_to_btn(DataGridView1, "Flag", True)
        ' dg_type_to_btn runs before the header sums, so the Flag column shows as buttons.
        dg1_DataBindingComplete_sub()

    End Sub

    ' as in frmBOM.7.vb
    Private Sub DataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Bad cell values are swallowed instead of raising the grid's default error dialog.
        e.ThrowException = False
    End Sub

    ' as in frmBOM.7.vb
    Private Sub DataGridView1_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' Only when item pictures are shown: column 1 gets the large image width when the grid is
        ' enlarged, and 60 otherwise.
        If PubItemImageShow = True Then
            If DataGridView1.Location.Y = 55 Then
                DataGridView1.Columns(1).Width = PuBigImageHight
            Else
                DataGridView1.Columns(1).Width = 60
            End If

            ' Pictures are loaded on the first scroll only. After that load_pic_x is no longer 0,
            ' so later scrolls just set the width until something resets it to 0.
            If load_pic_x = 0 Then
                Me.lblimg.Visible = True
                ' Refresh paints the label right away, since the loading that follows holds the UI
                ' thread until it is done.
                Me.lblimg.Refresh()
                grid_load_pic(Me.DataGridView1, mydt2, 1, 0, "C01")
                Me.lblimg.Visible = False
                Me.lblimg.Refresh()
                load_pic_x += 1
            End If
        End If
    End Sub

    ' as in frmBOM.7.vb
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim myy = e.ColumnIndex
        Select Case myy
            ' A click on the first column's header only shows how to pick other expense items; a
            ' click on its cells does nothing here.
            Case Is = 0
                If e.RowIndex < 0 Then
                    MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇其他支出的折抵項目。")
                    Exit Sub
                End If
            Case Is = G2ColSC01, G2ColC01
                If myDataFlag <> 0 Then
                    If e.RowIndex < 0 Then Exit Sub
                    Dim myACS2() As String = Nothing
                    ' A single click picks codes only when puC9001 is "A"; otherwise the double
                    ' click handler does it, the same split the supplier box uses.
                    If puC9001 <> "A" Then Exit Sub
                    ' PuC836 "B" picks from frmACCodeSelect and takes names from TBA012; anything
                    ' else picks from frmACCodeSEL2 and takes names from TBA140. This click passes
                    ' "" to frmACCodeSEL2 where the double click passes "11".
                    If PuC836 = "B" Then
                        'SC 傳票分錄設定檔006 科目代號
                        If frmACCodeSelect.gHelp(myACS2, "0") Then
                            AddCostCodes(myACS2, "TBA012")
                        End If
                    Else
                        '搜尋會計檔
                        If frmACCodeSEL2.gHelp(myACS2, "") Then
                            AddCostCodes(myACS2, "TBA140")
                        End If
                    End If
                End If
        End Select

    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

        ' When the only fee line has no code there is nothing to remove.
        Dim blOneRow As Boolean = (mydt3.Rows.Count = 1)
        If (blOneRow = True And mydt3.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim = "") Then Exit Sub


        Select Case e.ColumnIndex
            Case 0
                Dim msg As String = LanguageText("1219", "") & strNewLine
                Dim strSql As String = msg & _
                                       mydt3.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim & "，" & _
                                       "[" & mydt3.Rows(e.RowIndex).Item(G2ColC01).ToString.Trim & "]"
                Dim iReturn As Double
                ' The result passes through CStr into a Double: 1 is OK and 2 is Cancel, matching
                ' MsgBoxResult.
                iReturn = CStr(MsgBox_fw(strSql, vbOKCancel, ""))
                Select Case iReturn
                    Case 1
                        ' The only fee line is blanked rather than removed (amount "0"), keeping
                        ' one row to pick a fee into, the same as ShowLines guarantees.
                        If mydt3.Rows.Count = 1 Then
                            With mydt3
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC01) = ""
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColC01) = ""
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC02) = "0"
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC08) = ""

                                DataGridView2.ClearSelection()
                                DataGridView2.Item(1, 0).Selected = True
                            End With
                            ' Both totals routines run after a fee change.
                            SamMoney() : SamMoney(prosum, allsum)
                            Exit Sub
                        Else
                            ' With two or more lines, the confirmed line is removed outright.
                            Me.mydt3.Rows.RemoveAt(e.RowIndex)
                            SamMoney() : SamMoney(prosum, allsum)
                        End If
                    Case 2
                        Exit Sub
                End Select

        End Select
    End Sub

    ' as in frmBOM.7.vb
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim myACS2() As String = Nothing
        Dim myy = e.ColumnIndex
        Select Case myy
            Case Is = G2ColSC01, G2ColC01
                ' The double click works only when puC9001 is not "A", mirroring the single click
                ' handler, with the same PuC836 choice of code source.
                If puC9001 <> "A" Then   '檢視模式
                    If PuC836 = "B" Then
                        'SC 傳票分錄設定檔006 科目代號
                        If frmACCodeSelect.gHelp(myACS2, "0") Then
                            AddCostCodes(myACS2, "TBA012")
                        End If
                    Else
                        '搜尋會計檔
                        If frmACCodeSEL2.gHelp(myACS2, "11") Then
                            AddCostCodes(myACS2, "TBA140")
                        End If
                    End If
                End If
        End Select

        ' grid_chcolor is applied to the SC01 column after any double click on a row while
        ' editing, whatever column was clicked.
        grid_chcolor(DataGridView2, "SC01")
    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case G2ColSC01, G2ColC01 '帶出(品號/品名)後硬碟會顯示出來，故增加此判斷顯示顏色用
                ' Code and name cells get the pick colour; amount (SC02) and SC08 get the edit
                ' colour and open for typing.
                DataGridView2.DefaultCellStyle.SelectionBackColor = Fun_Days.SelectColor
            Case G2ColSC02, G2ColSC08
                DataGridView2.DefaultCellStyle.SelectionBackColor = Fun_Days.UnLockColor
                DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                DataGridView2.BeginEdit(True)
            Case Else
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White

        Select Case e.ColumnIndex
            Case G2ColSC02, G2ColSC08
                '開啟文字編輯狀態。
                DataGridView2.BeginEdit(False)
        End Select
    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        ' Clears the row error that CellValidating set once the value has passed.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If e.FormattedValue.ToString().Length = 0 Then Exit Sub

        Dim msg As String
        Select Case e.ColumnIndex
            ' Only the amount column (SC02) is checked for a number; an empty entry is let through
            ' and becomes 0 in CellValueChanged.
            Case G2ColSC02
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    msg = Fun_frmAuto.fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()
                    MsgBox_fw(msg, vbOKOnly, "")
                End If
        End Select

    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case G2ColSC02
                With mydt3.Rows(e.RowIndex)
                    ' A non-numeric amount becomes 0, and the value is then rounded by RoundS to
                    ' intRound places before the totals are recomputed.
                    If IsNumeric(.Item(G2ColSC02)) = False Then
                        mydt3.Rows(e.RowIndex).Item(G2ColSC02) = 0
                    End If
                    mydt3.Rows(e.RowIndex).Item(G2ColSC02) = RoundS(mydt3.Rows(e.RowIndex).Item(G2ColSC02), intRound)
                End With
                SamMoney() : SamMoney(prosum, allsum)
        End Select
    End Sub

    ' as in frmBOM.8.vb
    ''' <summary>An edit is committed at once, so CellValueChanged sees it.</summary>
    Private Sub DataGridView2_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged
        If DataGridView2.IsCurrentCellDirty Then DataGridView2.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ' as in frmBOM.8.vb
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
        e.ThrowException = False
    End Sub

    ' as in frmBOM.7.vb
    Private Sub LKC02_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        ' Opens the supplier maintenance form modally; the current supplier code is not passed in.
        Dim f As New frmSupplier
        f.Owner = Me
        f.ShowDialog()
    End Sub

    ' as in frmPurchase.4.vb
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        Dim strSQL As String = ""
        ' The Tag text decides the form. With "未" and "尚餘" the user chooses between paying
        ' (frmAPToReverseAll, Yes) and viewing or deleting payments (frmAPToReverse, No). With "未"
        ' alone it goes straight to paying. With neither it goes to viewing.
        If Fun_Days.InStr_fw(LabelPAY1.Tag, "未") <> 0 Then
            If Fun_Days.InStr_fw(LabelPAY1.Tag, "尚餘") <> 0 Then
                If Fun_Days.MsgBox_fw(fw("是否要進行付款作業?") + Fun_Days.vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes Then
                    Dim f As New frmAPToReverseAll
                    f.Owner = Me
                    f.ShowDialog()
                Else
                    Dim g As New frmAPToReverse
                    g.Owner = Me
                    g.ShowDialog()
                End If
            Else
                Dim g As New frmAPToReverseAll
                g.Owner = Me
                g.ShowDialog()
            End If
        Else '查看所有傳票
            Dim g As New frmAPToReverse
            g.Owner = Me
            g.ShowDialog()
        End If

        Dim dt As New DataTable
        ' After the payment form closes, the payment label is rebuilt from C25 and C29 of the
        ' TBB022 row with this number and kind. No row clears it, and a blank number leaves it as
        ' it was.
        If TxtA01.Text.Trim <> "" Then
            ' The number goes through SqlInsert and the kind has its quotes doubled before being
            ' spliced into the SQL text.
            strSQL = " select C25,C29 from TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            strSQL &= " and A02='" & Replace(ComboA02.SelectedValue & "", "'", "''") & "'"
            With Fun_Days.AdoConn1
                .objCmd.CommandText = strSQL
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(dt)
            End With
            If dt.Rows.Count <> 0 Then
                pub_應付狀態(LabelPAY1, dt.Rows(0)("C25").ToString.Trim, dt.Rows(0)("C29").ToString.Trim)
            Else
                Me.LabelPAY1.Text = ""
                Me.LabelPAY1.Tag = ""
            End If
        End If
    End Sub

    ''' <summary>通知廠商到貨狀況: the mail panel (panMail), for a saved receipt with a supplier.</summary>
    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        ' Needs a saved receipt and a supplier before the mail panel opens.
        If TxtA01.Text.Trim = "" Then Exit Sub
        If TxtC02.Text = "" Then
            MsgBox_fw(fw("請先輸入進貨廠商"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        panMail.Visible = True
        panMail.BringToFront()
    End Sub

    Private Sub btnBC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBC.Click
        panMail.Visible = False
    End Sub

    ' as in frmBOM.6.vb
    Private Sub TxtC01_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly = True Then Exit Sub
        ' A read-only date box ignores the double click; otherwise the picked date replaces the
        ' text.
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ' as in frmBOM.7.vb
    Private Sub TxtC02_Click(sender As Object, e As EventArgs) Handles TxtC02.Click
        If TxtC02.ReadOnly = True Then Exit Sub
        ' The single click picks a supplier only when puC9001 is "A"; the double click handler
        ' covers every other setting.
        If puC9001 <> "A" Then Exit Sub

        Dim title() As String = Nothing  'title[0] 不用使用 ,此欄位要產生別名用 
        Dim width() As Double = Nothing
        Dim str() As String = Nothing
        Dim Str2() As String = Nothing
        Dim myTitle As String = ""
        Dim strSQL As String = ""

        myTitle = MBastIn.LanguageText("1298", "")

        ReDim title(3)
        ReDim width(3)

        ReDim str(3)
        ReDim Str2(3)


        title(1) = fw("代碼")
        width(1) = 1
        title(2) = fw("名稱")
        width(2) = 1
        title(3) = fw("簡稱")
        width(3) = 1

        ' Only suppliers whose C19 is "A" are listed, ordered by code.
        strSQL = " Select  a.A01,a.C01,a.C02 "
        strSQL = strSQL & " From TBA006 a Where 1=1  and a.C19='A' "
        strSQL = strSQL & " order by a.A01  "
        ' str(1) returns the code and str(3) returns the third column (C02), which is the same
        ' field shown elsewhere as the supplier name. A cancelled pick clears both boxes, so any
        ' supplier there before is lost.
        If frmSupplierQuest.gHelp(myTitle, strSQL, title, width, str, Str2, "A") = True Then
            TxtC02.Text = str(1)
            LKC02.Text = str(3)
        Else
            TxtC02.Text = ""
            LKC02.Text = ""
        End If
    End Sub

    ' as in frmBOM.7.vb
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = True Then Exit Sub
        ' Double click is the picking gesture only when puC9001 is not "A"; the list and the way a
        ' cancel clears the boxes are the same as for the single click.
        If puC9001 = "A" Then Exit Sub
        Dim title() As String = Nothing  'title[0] 不用使用 ,此欄位要產生別名用 
        Dim width() As Double = Nothing
        Dim str() As String = Nothing
        Dim Str2() As String = Nothing
        Dim myTitle As String = ""
        Dim strSQL As String = ""

        myTitle = MBastIn.LanguageText("1298", "")

        ReDim title(3)
        ReDim width(3)

        ReDim str(3)
        ReDim Str2(3)


        title(1) = fw("代碼")
        width(1) = 1
        title(2) = fw("名稱")
        width(2) = 1
        title(3) = fw("簡稱")
        width(3) = 1

        strSQL = " Select  a.A01,a.C01,a.C02 "
        strSQL = strSQL & " From TBA006 a Where 1=1  and a.C19='A' "
        strSQL = strSQL & " order by a.A01  "

        If frmSupplierQuest.gHelp(myTitle, strSQL, title, width, str, Str2, "A") = True Then
            TxtC02.Text = str(1)
            LKC02.Text = str(3)
        Else
            TxtC02.Text = ""
            LKC02.Text = ""
        End If
    End Sub

    ''' <summary>Enter after a typed supplier code shows its name, or opens the list when there is none (as frmPurchase).</summary>
    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC02.KeyPress
        If e.KeyChar <> vbCr OrElse TxtC02.ReadOnly Then Exit Sub
        e.Handled = True
        Dim name As String = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        ' An unknown or blank code opens the list through the double click handler. With puC9001
        ' "A" that handler exits at once, so the name is left as it was.
        If name = "" Then TxtC02_DoubleClick(TxtC02, EventArgs.Empty) Else LKC02.Text = name
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a line (SaleCodeAdd merges a repeat), then the totals.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Acts only on Enter with text present and only while adding or editing.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            ' CheckBox2's Tag and caption choose the lookup (code or barcode). A failure raises
            ' strG as the error so the Catch shows it.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            ' The first matching item is added with quantity 1 and price 0; when PuC203 is "A", a
            ' repeat scan of an item with a blank lot raises that line's quantity instead of
            ' adding a line.
            SaleCodeAdd({dt1.Rows(0)("A01") & ""}, "", Nothing, False, 1, 0, "", "", "", PuC203 = "A")
            SamMoney(prosum, allsum)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on success and on failure, so the box is always emptied and ready for the next
            ' scan.
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    ' as in frmBOM.Events.vb
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ' cmdEdit and cmdCancel as frmItemReceived2's (same table TBB014)
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' With no receipt in the list there is nothing to edit.
        If myRS.Count <= 0 Then Exit Sub

        Dim X As String, SQLr As String
        Dim i As Short = -1
        Dim mydt3 As New DataTable

        Dim mydt4 As New DataTable
        Try
            ' ChackDataDelete_AppItemInOut returns a message when the receipt may not be changed,
            ' for example from its payment state in LabelPAY1; a non-blank message is raised as
            ' the error.
            X = Fun_App.ChackDataDelete_AppItemInOut(Me.Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            If Fun_App10.Trim(X) <> "" Then
                Err.Description = X : Err.Raise(1)
            End If
            ' Finds the receipt by the two-part key (number, kind). If it is not found, IndexOf
            ' gives -1 and the copy below throws, which the Catch turns into a message with
            ' viewing mode kept.
            i = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))

            ' The row is read fresh from TBB014 so editing starts from the stored values rather
            ' than the cached list.
            SQLr = " select * from TBB014 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & " and A02=" & Fun_Days.SqlInsert(ComboA02.SelectedValue, False) & ""
            With Fun_Days.AdoConn1
                .objCmd.CommandText = SQLr
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(mydt3)
            End With
            If mydt3.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!" : Err.Raise(1)
            Else
                ' Values are copied by column position, so mydt1 must have TBB014's columns in the
                ' same order, at least as many of them.
                For Y As Short = 0 To mydt3.Columns.Count - 1
                    mydt1.Rows(i)(Y) = mydt3.Rows(0)(Y)
                Next
                myRS.DataSource = mydt1
                myRS.ResetBindings(False)
            End If
            ' myDataFlag is set to 2 before the reload and unlock, so the grid handlers allow
            ' edits at once.
            myDataFlag = 2 : subShowData(True, False) : UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False) : myDataFlag = 0
        Finally
            ' This mydt3 is the local table declared above, which hides the form's fee table of
            ' the same name, so disposing it does not touch the fee grid.
            mydt3.Dispose()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel discards edits by returning to viewing mode and reloading the current receipt
            ' and its lines from the database.
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            subShowData(True, False) : Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ' as in frmBOM.7.vb
    Private Sub cmdPAdd_Click(sender As Object, e As System.EventArgs) Handles cmdPAdd.Click
        ' Opens item maintenance modally so a missing item can be created and then scanned or
        ' picked.
        Dim f As New frmItem()
        f.Owner = Me
        f.ShowDialog()
    End Sub

    ''' <summary>數量清空: every line's quantity (ColC04) and amount (ColC07) back to 0, then the totals (SamMoney).</summary>
    Private Sub cmdZero_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdZero.Click
        If myDataFlag = 0 OrElse mydt2.Rows.Count = 0 Then Exit Sub
        For Each r As DataRow In mydt2.Rows
            r(ColC04) = 0 : r(ColC07) = 0
        Next
        ' Refresh repaints the grid with the zeroed values.
        DataGridView1.Refresh()
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>
    ''' Adds the picked expense codes (TBA012 items or TBA140 accounts) as lines of the expense grid
    ''' (mydt3) at the current row, skipping codes already there, as frmOtherPay adds them.
    ''' </summary>
    Private Sub AddCostCodes(ByVal aRet() As String, ByVal tb As String)
        If aRet Is Nothing Then Exit Sub
        ' New codes go in at the current fee row, or at the end when no row is current.
        Dim at As Integer = If(DataGridView2.CurrentRow Is Nothing, mydt3.Rows.Count, DataGridView2.CurrentRow.Index)
        For Each code As String In aRet
            If Trim(code & "") = "" Then Continue For
            ' A code already present in the fee grid, compared after trimming, is skipped.
            If mydt3.AsEnumerable.Any(Function(r) Trim(r(G2ColSC01) & "") = code.Trim) Then Continue For
            ' tb is spliced into the SQL text as the table name; the callers pass only TBA012 or
            ' TBA140.
            Dim nm As String = SqlValueP(AdoConn1, "select C01 from " & tb & " where A01=?", code.Trim)
            Dim dr As DataRow = mydt3.NewRow
            dr(G2ColDel) = "DL" : dr(G2ColSC01) = code.Trim : dr(G2ColC01) = nm : dr(G2ColSC02) = 0 : dr(G2ColSC08) = ""
            ' Every code goes in at the same index, so a multi-pick ends up reversed: picking X
            ' then Y at row 0 yields Y, X. Math.Min keeps the index within the rows.
            mydt3.Rows.InsertAt(dr, Math.Min(at, mydt3.Rows.Count))
        Next
        ' Blank lines are removed from the end backwards, so RemoveAt does not skip rows, but only
        ' while two or more rows remain. For example, [blank] plus X inserted at 0 gives [X,
        ' blank], which becomes [X]; an all-blank grid keeps one row.
        For i As Integer = mydt3.Rows.Count - 1 To 0 Step -1
            If mydt3.Rows.Count >= 2 AndAlso Trim(mydt3.Rows(i)(G2ColSC01) & "") = "" Then mydt3.Rows.RemoveAt(i)
        Next
    End Sub

    ''' <summary>A single hint about scanning items in, once the screen has opened (Load starts the timer).</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the hint appear once per opening.
        Timer1.Enabled = False
        My.Forms.frmMain.show_leftmsg(True, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"), "DorroVia Msg")
    End Sub

    ''' <summary>Picks the receiving staff (TxtC11; Label5 shows the name): one click when puC9001 is "A", else a double click, as the supplier box.</summary>
    Private Sub TxtC11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC11.Click, TxtC11.DoubleClick
        If TxtC11.ReadOnly Then Exit Sub
        ' isClick is True for a plain EventArgs or a single mouse click. With puC9001 "A" only a
        ' click goes on; otherwise only a double click does, for example puC9001 "B" with Clicks =
        ' 2.
        Dim isClick As Boolean = Not TypeOf e Is MouseEventArgs OrElse CType(e, MouseEventArgs).Clicks = 1
        If (puC9001 = "A") <> isClick Then Exit Sub
        Dim strGetValue As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC18, "", "")
        If strGetValue.Trim = "" Then Exit Sub
        ' GetHelp returns "code|_|name". An empty result changes nothing, and the name is shown
        ' only when the separator was present.
        Dim a() As String = Split(strGetValue, "|_|")
        TxtC11.Text = a(0)
        If a.Length > 1 Then Label5.Text = a(1)
    End Sub

    ''' <summary>The cost-spreading option follows the rounding difference (C12), as it follows C14.</summary>
    Private Sub TxtC12_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC12.TextChanged
        vis_c30()
    End Sub

    ''' <summary>A positive tax shows the option to spread it into the average cost.</summary>
    Private Sub TxtC13_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC13.TextChanged
        sub_攤入平均成本_VS()
    End Sub

    ''' <summary>外加稅額: the tax on the goods amount (C04) at the tax rate PuC20.</summary>
    Private Sub LKC13_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC13.LinkClicked
        ' Only while adding or editing. The tax is C04 × PuC20 rounded to intRound places; C04
        ' 1000 with PuC20 0.05 gives 50.
        If myDataFlag = 0 Then Exit Sub
        TxtC13.Text = FormatRound(RoundS(CDBL_X(TxtC04.Text) * CDBL_X(PuC20), intRound), False, False)
    End Sub

    ''' <summary>採購單進貨: the lines of open purchase orders of this supplier taken into the receipt (frmItemRecPur, as Timer2 does for one order).</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInput.Click
        If myDataFlag = 0 Then Exit Sub
        Dim s1 As String = "", s2 As String = "", sNo As String = "", sDay As String = ""
        Dim objfrm As New frmItemRecPur With {.Owner = Me}
        ' gHelp1 appends the picked lines straight into mydt2. A blank supplier lists the open
        ' orders of every supplier for this warehouse, and the order number passed is blank so no
        ' single order is required.
        Dim ok As Boolean = objfrm.gHelp1(mydt2, TxtC02.Text, LKC02.Text, ComboC18.SelectedValue & "", s1, s2, sNo, sDay)
        ' The picker is closed and disposed whether or not lines were taken.
        objfrm.Close()
        objfrm.Dispose()
        If Not ok Then Exit Sub
        getGVHeadSum(DataGridView1, mydt2, True, ColC01, ColC01Name, ColC04, False, Nothing, False)
        clstable(mydt2, "C01")
        set_salegrid_first_into(DataGridView1, "C01Name")
        ' The supplier becomes that of the first picked line, replacing one already typed; the
        ' order number and date returned are not used here.
        TxtC02.Text = s1 & ""
        LKC02.Text = s2 & ""
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>售價折扣: every line's purchase price becomes the item's selling price (TBA011.C09) times the discount typed (in %).</summary>
    Private Sub cmdprocut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdprocut.Click
        If myDataFlag = 0 OrElse mydt2.Rows.Count = 0 Then Exit Sub
        ' A cancelled or blank input stops here, and the default of 100 keeps the selling price
        ' unchanged.
        Dim s As String = InputBox(fw("請輸入折扣(%)，例: 80"), cmdprocut.Text, "100")
        If s.Trim = "" Then Exit Sub
        If Not IsNumeric_X(s) Then
            MsgBox_fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
            Exit Sub
        End If
        For Each r As DataRow In mydt2.Rows
            If Trim(r(ColC01) & "") = "" Then Continue For
            ' Lines without an item are skipped. For example, a selling price of 200 at discount
            ' 80 gives a price of 160, and a quantity of 3 then gives an amount of 480; the
            ' selling price is read from the database once per line.
            r(ColC05) = RoundS(CDBL_X(SqlValueP(AdoConn1, "select C09 from TBA011 where A01=?", Trim(r(ColC01) & ""))) * CDbl(s) / 100, intRound)
            r(ColC07) = RoundS(CDBL_X(r(ColC04)) * CDBL_X(r(ColC05)), intRound)
        Next
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>產生費用: the receipt's expense (TBB012, kind I) through frmItemRecToOtherDS, as the return screen makes its income.</summary>
    Private Sub ButtonToOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonToOther.Click
        ' Only for a saved receipt while viewing. On success the receipt is reloaded with its
        ' grids through the default subShowData.
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Dim f As New frmItemRecToOtherDS
        If f.gHelp(TxtA01.Text.Trim, ComboA02.SelectedValue & "", TxtC02.Text.Trim, TxtC01.Text, TxtC12.Text, TxtC13.Text, ComboC18.SelectedValue & "", Me) Then subShowData()
    End Sub

    ''' <summary>取消費用: the receipt's expense (TBB012, kind I) deleted after asking.</summary>
    Private Sub ButtonDeLOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeLOther.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        If MsgBox_fw(fw("是否取消費用?"), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim msg As String = ""
        ' fun_DelTBB012 removes the kind "I" expense for this number and kind; on failure its
        ' message is shown and the screen is not reloaded.
        If Fun_App7.fun_DelTBB012(AdoConn1, "I", TxtA01.Text.Trim, ComboA02.SelectedValue & "", msg) Then subShowData() Else MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>寄送: tells the supplier (txtMail) what arrived on this receipt, through Sendemail;
    ''' 同時發送給員工 (lblSend) sends it with the receiving employee's mail (TxtC11, TBA007.C32) in Bcc.</summary>
    Private Sub btnSMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSMsg.Click, lblSend.LinkClicked
        Dim msg As String = ""
        ' Only the lblSend link fills in the staff address, from TBA007.C32 of the staff code in
        ' TxtC11; the button sends with a blank one.
        Dim staff As String = If(sender Is lblSend, SqlValueP(AdoConn1, "select C32 from TBA007 where A01=?", TxtC11.Text.Trim).Trim, "")
        ' A staff address that fails CheckEmailTXT stops the send, including an empty one from a
        ' staff code with no mail.
        If sender Is lblSend AndAlso Not CheckEmailTXT(staff) Then MsgBox_fw(fw("員工Email格式錯誤"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim body As String = fw("進貨單號：") & TxtA01.Text.Trim & vbCrLf & fw("進貨日期：") & TxtC01.Text.Trim & vbCrLf & fw("進貨金額：") & TxtTotal.Text.Trim
        ' The body carries the receipt number, date and the total from TxtTotal as shown. Success
        ' hides the panel, and failure shows the message Sendemail returned.
        If Sendemail(fw("到貨通知 ") & TxtA01.Text.Trim, body, txtMail.Text.Trim, msg, staff) Then
            MsgBox_fw(fw("Email寄送成功"), MsgBoxStyle.OkOnly, "")
            panMail.Visible = False
        Else
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>發送設定: the supplier's message and mail settings (frmSMailMsg form "5") for this receipt's supplier.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As New frmSMailMsg
        f.Owner = Me
        f.gHelp(TxtC02.Text.Trim, "5", "廠商通知", True, False, "xls", "", "")
    End Sub

    ''' <summary>The total discount (C14) typed goes into the receipt's total.</summary>
    Private Sub txtC14_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtC14.KeyUp
        ' Every key release while adding or editing recomputes the totals, which read txtC14
        ' through CDBL_X.
        If myDataFlag <> 0 Then SamMoney(prosum, allsum)
    End Sub

End Class
