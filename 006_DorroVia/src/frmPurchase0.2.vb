' Runs the editable line grid of a purchase requisition, bound to the DataTable mydt2. Users add
' items by scanning or typing a code into TxtIn, enter quantities either in stock units or as
' purchase units plus a remainder, and delete lines or set their status through button cells.
' CellValueChanged keeps the two quantity forms and the line amount in step, and SamMoney adds the
' line amounts into prosum after each change. myDataFlag controls editing: when it is 0,
' recalculation and deletion are skipped and a status change is written straight to TBB023L.
' Printing reloads the header table mydt1 and moves myRS back to the current document.
Partial Public Class frmPurchase0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed positions of mydt2 columns, shared by the grid and the table, so they only hold while
    ''' both keep the same column order.
    ''' </summary>
    Private Const ColC04 As Integer = 10
    Private Const ColC05 As Integer = 11
    Private Const ColC06 As Integer = 12
    Private Const ColQty As Integer = 13
    Private Const ColFlag As Integer = 15

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Nothing is recalculated while myDataFlag is 0, so loading data does not rewrite
        ' quantities or amounts.
        If myDataFlag = 0 Then Exit Sub
        Dim mysum As String

        Select Case e.ColumnIndex
            ' Changes in these columns do not feed any computed value, so they are ignored.
            Case 4, 6, 8
                Exit Sub
            Case 9, 10
                ' Blank or non-numeric input is turned into 0 first, so the multiplication below
                ' always gets numbers.
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)(9))) Then mydt2.Rows(e.RowIndex)(9) = 0    '進貨量
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)(ColC04))) Then mydt2.Rows(e.RowIndex)(ColC04) = 0    '進貨價格

                ' Line amount = quantity × price, rounded to intRound places; for example, 25 ×
                ' 3.5 gives 87.5.
                mydt2.Rows(e.RowIndex)(ColC05) = RoundS(mydt2.Rows(e.RowIndex)(9) * mydt2.Rows(e.RowIndex)(ColC04), intRound)

                ' Splits the stock quantity C03 into whole purchase units and a remainder; for
                ' example, C03 = 25 and UnitQty = 12 give PurQty 2 and PurQtyMod 1.
                mysum = CInt(Fix(mydt2.Rows(e.RowIndex)("C03").ToString / mydt2.Rows(e.RowIndex)("UnitQty").ToString))
                Dim mymod As String = mydt2.Rows(e.RowIndex)("C03").ToString Mod mydt2.Rows(e.RowIndex)("UnitQty").ToString
                mydt2.Rows(e.RowIndex)("PurQty") = mysum       '進貨量
                mydt2.Rows(e.RowIndex)("PurQtyMod") = mymod       '進貨量
                '庫存單位
                SamMoney(prosum, allsum)
            Case 5, 7
                ' This is the reverse direction: the purchase-unit quantity and its remainder are
                ' the inputs, so both are first forced to numbers.
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)("PurQty"))) Then mydt2.Rows(e.RowIndex)("PurQty") = 0    '進貨量
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)("PurQtyMod"))) Then mydt2.Rows(e.RowIndex)("PurQtyMod") = 0    '進貨量

                ' Fractional purchase units are dropped, so PurQty always holds a whole count.
                mysum = CInt(Fix(mydt2.Rows(e.RowIndex)("PurQty")))
                mydt2.Rows(e.RowIndex)("PurQty") = mysum       '進貨量
                ' Rebuilds the stock quantity from the purchase quantity; for example, PurQty 2,
                ' UnitQty 12 and PurQtyMod 1 give 2 × 12 + 1 = 25.
                mydt2.Rows(e.RowIndex)(9) = RoundS(mydt2.Rows(e.RowIndex)("PurQty").ToString * CDbl(mydt2.Rows(e.RowIndex)("UnitQty")) + CDbl(mydt2.Rows(e.RowIndex)("PurQtyMod")), intRound)
                '庫存單位
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)("C03"))) Then mydt2.Rows(e.RowIndex)("C03") = 0    '進貨量
                If (Not IsNumeric(mydt2.Rows(e.RowIndex)("C04"))) Then mydt2.Rows(e.RowIndex)("C04") = 0    '進貨價格

                ' Recomputes the line amount by column name from the rebuilt quantity and the
                ' price.
                mydt2.Rows(e.RowIndex)("C05") = RoundS(mydt2.Rows(e.RowIndex)("C03") * mydt2.Rows(e.RowIndex)("C04"), intRound)

                SamMoney(prosum, allsum)
        End Select


    End Sub

    ''' <summary>
    ''' Having this handler stops the DataGridView from showing its default error dialog when a bad
    ''' value is typed into a bound cell.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    '按鍵
    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim gfilter As String

        ' Clicks on the header row have no data row to act on.
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' A grid with a single row whose column 2 is blank is the empty starter row, so
                ' there is nothing to delete or flag.
                If (mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString.Trim = "") Then Exit Sub

                ' Asks for confirmation and shows the item from columns 3 and 2; the line is only
                ' changed on OK.
                If CStr(MsgBox_fw(LanguageText("1219", "") & strNewLine & mydt2.Rows(DataGridView1.CurrentRow.Index)(3) & "，" & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")) = MsgBoxResult.Ok Then

                    ' The last remaining row is cleared instead of removed, so the grid always
                    ' keeps one row to type into.
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(1) = Nothing
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(2) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(3) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(4) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(5) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(7) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(9) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC05) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC06) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColQty) = 0
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(8) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(6) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ""
                    Else
                        ' Removes by the grid's current row index, which assumes the grid shows
                        ' mydt2's rows in table order.
                        mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    End If
                End If
                ' Runs even when the user cancels, which only refreshes the total.
                SamMoney(prosum, allsum)
            Case 15 '狀態
                If DataGridView1.RowCount > 0 AndAlso DataGridView1.CurrentCell.RowIndex >= 0 Then
                    If (mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString.Trim = "") Then Exit Sub

                    Dim myfrm As New frmQuotationFlag2
                    myfrm.Owner = Me
                    ' gfilter starts with the line's current status and is read back after the
                    ' dialog closes.
                    gfilter = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)
                    If (myfrm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(2), mydt2.Rows(DataGridView1.CurrentRow.Index)(3), "0", gfilter)) Then
                        ' Outside edit mode there is no later save of the grid, so the new status
                        ' is also written at once to TBB023L, matched on this document's A01 and
                        ' the line key in column 16.
                        If myDataFlag = 0 Then
                            mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = gfilter
                            Dim sql1 As String = " Update TBB023L set C07=" & SqlInsert(gfilter, False)
                            sql1 += String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                            sql1 += String.Format(" and A03={0}", SqlInsert(mydt2.Rows(DataGridView1.CurrentRow.Index)(16), True))
                            AdoConn1.objCmd.CommandText = sql1
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            ' In edit mode only the row in memory changes.
                            mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = gfilter
                        End If
                    End If
                End If
        End Select

    End Sub
    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' Read-only means the document is not being edited, so the date picker is offered only
        ' when the box can be changed.
        If (Not TxtC01.ReadOnly) Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub


    '所有輸入Controls 雙擊
    Private Sub TxtC08_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC08.DoubleClick
        If (Not TxtC08.ReadOnly) Then
            Dim strGetValue As String
            Dim splitArray() As String
            strGetValue = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09, "", "")
            If strGetValue.Trim <> "" Then
                ' The help dialog returns code and name joined by "|_|"; an empty result leaves
                ' both controls unchanged.
                splitArray = Split(strGetValue, "|_|")
                TxtC08.Text = splitArray(0)
                LabC08.Text = splitArray(1)
            End If
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("8-01-1", "", "")

    End Sub


    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' The Enter key sends a non-blank scan or a typed code to the lookup.
        If (TxtIn.Text.Trim <> "") AndAlso e.KeyChar = vbCr Then
            Sub_ItemBaCode()
        End If

    End Sub
    Private Sub Sub_ItemBaCode()

        Dim ArrayData(0) As String
        Try
            Dim strG As String = ""
            Dim dt1 As New DataTable
            ' CheckBox2.Tag chooses whether TxtIn is read as a barcode or an item code; on failure
            ' the returned message is raised so the Catch block shows it.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            Else
                ArrayData(0) = (dt1.Rows(0)("A01") & "")   '稀有貨批號 1

                ' When PuC203 is "A", scanning an item already on the list adds 1 to its existing
                ' line instead of adding a new line.
                If PuC203 = "A" Then    '是否一樣物品是否合併

                    Dim mydt3 As New DataTable
                    mydt3 = mydt2.Copy
                    Dim foundRows() As DataRow
                    ' Single quotes are doubled so the code cannot break the DataTable.Select
                    ' filter expression.
                    foundRows = mydt3.Select("C01='" & ArrayData(0).Replace("'", "''") & "'")
                    If (foundRows.Length > 0) Then
                        ' The index comes from a copy of mydt2, which keeps row order, and is then
                        ' used as a grid row index.
                        Dim indexOfRow As Integer = mydt3.Rows.IndexOf(foundRows(0))
                        ' PuC756 decides whether the extra unit is counted in column 5 or in C03;
                        ' setting the cell raises CellValueChanged, which recalculates the row.
                        If PuC756 = "A" Then
                            DataGridView1.Rows(indexOfRow).Cells(5).Value += 1
                        Else
                            DataGridView1.Rows(indexOfRow).Cells("C03").Value += 1
                        End If
                        DataGridView1.CurrentCell = DataGridView1.Rows(indexOfRow).Cells(3) '選擇Row
                    Else
                        ' No match, or merging turned off: a new line is appended with quantity 1.
                        SaleCodeAdd(ArrayData, "", 1, 0, 0)
                    End If
                Else
                    SaleCodeAdd(ArrayData, "", 1, 0, 0)
                End If
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The Finally block runs on success and on failure alike, so the input box is always
            ' cleared and focused, ready for the next scan.
            getsupinbarcode("B", TxtIn.Text)
            TxtIn.Text = ""
            TxtIn.Focus()
            DataGridView1.CurrentCell.Selected = True
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor

        End Try
    End Sub


    Private Sub Cbarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim myBarcode2 As New frmBarcode2
        myBarcode2.Owner = Me
        myBarcode2.TextBoxIN.Text = TxtA01.Text
        myBarcode2.ShowDialog()
    End Sub
    Private Sub ComboBoxPRI_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Looks up TBA006 entries for a TBA011 item through TBA006Item: by item A01 when notype is
    ''' "A", and by item C30 otherwise.
    ''' </summary>
    Private Sub getsupinbarcode(ByVal notype As String, ByVal bar1 As String)
        Dim dt_PassPri As New DataTable
        Dim sql As String = ""
        If notype = "A" Then '供應商條碼帶出
            sql = "select c.A01,c.C02 " _
                      & "from ((TBA011 a inner join TBA006Item b on a.A01 = b.A02) inner join TBA006 c on b.A01 = c.A01) " _
                      & "where a.A01 =" & SqlInsert(bar1, False) & ""
        Else  '載入明細資料
            sql = "select c.A01,c.C02 " _
                      & "from ((TBA011 a inner join TBA006Item b on a.A01 = b.A02) inner join TBA006 c on b.A01 = c.A01) " _
                      & "where a.C30 =" & SqlInsert(bar1, False) & ""

        End If
        If Fun_GetData(AdoConn1, sql, dt_PassPri, False) Then
            If (Not dt_PassPri Is Nothing) Then
                Dim mycount As Int32 = dt_PassPri.Rows.Count
            End If
        End If
    End Sub

    '金額相關計算
    Private Sub SamMoney(ByRef prosum As Double, ByRef allsum As Double)
        ' Both totals are reset first, so each call sums from scratch over every grid row.
        prosum = 0
        allsum = 0

        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' Appending "" turns a DBNull cell into an empty string, which fails IsNumeric and is
            ' skipped; for example, rows of 100, blank and 50.5 give 150.5.
            If IsNumeric(DataGridView1.Rows(i).Cells(ColC05).Value & "") Then prosum += DataGridView1.Rows(i).Cells(ColC05).Value      '合計金額
        Next
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Runs after every rebind, so the Flag column is turned back into buttons and the header
        ' sums and row heights are applied again.
        dg_type_to_btn(DataGridView1, "Flag", True)
        If DataGridView1.RowCount <> 0 Then
            getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
            reGVHight(DataGridView1, PuBigImageHight, 55, 3)
        End If
    End Sub

    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        ' Calls with bolSendMail left at its default of False.
        subSendMail()
    End Sub
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        ' A grid at Y = 55 is in its enlarged layout, so this double-click shrinks it back below
        ' TxtIn; otherwise it is enlarged to Y = 55 with the larger image height.
        If DataGridView1.Location.Y = 55 Then  '物品 縮小
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Me.Size.Width - ColC04, Me.Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, 1, False)
        Else '放大
            reGVitem(DataGridView1, 55, Me.Size.Width - ColC04, Me.Size.Height - 85, PuBigImageHight, 1, True)
        End If

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Swaps Tag between "A" (barcode) and "B" (item code); Sub_ItemBaCode passes this Tag to
        ' the lookup.
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B"
            CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A"
            CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub cmdPAdd_Click(sender As Object, e As EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Select Case e.ColumnIndex
            Case 0
                ' A click on the column 0 header only shows a usage hint.
                If (e.RowIndex < 0) Then
                    MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
                End If
        End Select
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        ' Neither the blank starter row nor a line with no name in column 3 opens the item list.
        If (mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString.Trim = "") Then Exit Sub
        If (mydt2.Rows(DataGridView1.CurrentRow.Index)(3).ToString.Trim = "") Then Exit Sub
        Select Case e.ColumnIndex
            Case 2
                Dim myfrm22 As New prnItemList
                myfrm22.Owner = Me
                ' Clicking column 2 shows the item list for that code, filtered by the selected
                ' ComboC09 value.
                myfrm22.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString.Trim, ComboC09.SelectedValue, "0")


        End Select
    End Sub

    Private Sub cmdinout_Click(sender As Object, e As EventArgs) Handles cmdinout.Click
        Dim myfrm22 As New frmMainprnPurchase
        myfrm22.Owner = Me
        myfrm22.ShowDialog()
    End Sub
    '不可異動 已轉採購單 或 已不需要申購
    Private Function ChackDataDelete() As String
        Dim dt1 As New DataTable
        Dim sql1 As String
        Dim strG As String = ""
        ' Only the A02 = 'A' record of this document is checked.
        sql1 = " select A01,C06 From TBB022L where A01=" & SqlInsert(TxtA01.Text, False) & ""
        sql1 &= " and A02='A'"
        dt1 = AdoConn1.GetDataTable(AdoConn1, sql1, strG)

        If dt1.Rows.Count > 0 Then
            ' Status "2" means the requisition was turned into a purchase order and "9" means it
            ' is no longer needed; either returns a message, while any other status or no record
            ' returns "", meaning the document may still be changed.
            Select Case Trim(dt1.Rows(0)("C06"))
                Case "2"
                    Return "已轉採購單.無法異動!!"
                Case "9"
                    Return "已不需要申購.無法異動!!"
            End Select
        End If
        dt1.Clear()
        dt1.Reset()

        Return ""


    End Function

    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        ' Nothing is done unless item images are turned on.
        If PubItemImageShow = False Then Exit Sub
        If DataGridView1.Location.Y = 55 Then   '物品 縮小
            DataGridView1.Columns(1).Width = PuBigImageHight
        Else '放大
            DataGridView1.Columns(1).Width = 60
        End If

        ' load_pic_x is 0 only before the first image load, so pictures load once, on the first
        ' scroll; the label and Refresh calls show a loading notice while this runs on the UI
        ' thread.
        If load_pic_x = 0 Then
            lblimg.Visible = True
            lblimg.Refresh()
            grid_load_pic(DataGridView1, mydt2, 1, 0, "C01")
            lblimg.Visible = False
            lblimg.Refresh()
            load_pic_x += 1
        End If
    End Sub

    Private Sub LKIR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKIR.LinkClicked
        Dim sql2 As String = ""
        Dim dt2 As New DataTable
        Dim strG As String = ""
        Dim filterCu As String = ""
        Dim filterCuID As String = ""
        ' Finds the TBB023 documents whose C08 points back to this document.
        sql2 = "Select A01 from TBB023 where C08=" & SqlInsert(TxtA01.Text, False)

        dt2 = AdoConn1.GetDataTable(AdoConn1, sql2, strG)
        For acuX As Integer = 0 To dt2.Rows.Count - 1 Step 1
            ' Builds a comma-joined list of SqlInsert-quoted keys and keeps the last key as the
            ' single id; the trailing comma is cut off below.
            filterCu &= String.Format("{0},", SqlInsert(dt2.Rows(acuX)("A01") & "", False))
            filterCuID = dt2.Rows(acuX)("A01") & ""
        Next
        ' With no linked document the list stays empty and nothing opens.
        If filterCu.Trim <> "" Then
            filterCu = Strings.Left(filterCu, filterCu.Length - 1)
            Dim mycls1 As New frmPurchase
            mycls1.gHelp(filterCuID, False, filterCu)   '客戶或廠商資料
            mycls1.Close()
            mycls1.Dispose()
        End If
    End Sub

    Private Sub cmdZero_Click(sender As Object, e As EventArgs) Handles cmdZero.Click
        '全部變0
        If mydt2.Rows.Count = 0 Then Exit Sub
        ' Clears quantities and line amounts on every line but keeps prices; the grid is rebound
        ' and refreshed once per row.
        For i As Int32 = 0 To mydt2.Rows.Count - 1 Step 1
            mydt2.Rows(i)(5) = 0
            mydt2.Rows(i)(7) = 0
            mydt2.Rows(i)(9) = 0

            mydt2.Rows(i)(ColC05) = 0
            DataGridView1.DataSource = mydt2
            DataGridView1.Refresh()
        Next
    End Sub

    Private Sub subSendMail(Optional ByVal bolSendMail As Boolean = False)
        ' The logo is switched to the ComboC09 value for printing and set back to PuWarehouse at
        ' the end.
        subLogoSet(ComboC09.SelectedValue, True, True)
        Dim myPrn As New frmPurchasePrn0
        myPrn.Owner = Me
        ' Only when the print form reports True is the header reloaded and the form redrawn.
        If (myPrn.gHelp(TxtA01.Text, "", bolSendMail)) Then
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill into the existing mydt1 relies on its primary key to refresh matching rows
            ' instead of adding duplicates.
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Finds the current document by its two-part key (A01, A02) so the binding stays on
            ' the same record after the reload.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            subShowData(True, False)
        End If

        subLogoSet(PuWarehouse, True, True)
    End Sub
    ''' <summary>
    ''' Applies the same C03-to-PurQty/PurQtyMod split as CellValueChanged, but to every row at
    ''' once; for example, C03 = 30 with UnitQty 12 gives 2 and 6.
    ''' </summary>
    Private Sub SubUnitPurToUnit()
        Dim mysum, mymod As String
        For i As Int32 = 0 To mydt2.Rows.Count - 1 Step 1
            If (Not IsNumeric(mydt2.Rows(i)(9))) Then mydt2.Rows(i)(9) = 0    '進貨量
            If (Not IsNumeric(mydt2.Rows(i)(ColC04))) Then mydt2.Rows(i)(ColC04) = 0    '進貨價格
            mysum = CInt(Fix(mydt2.Rows(i)("C03").ToString / mydt2.Rows(i)("UnitQty").ToString))

            mymod = mydt2.Rows(i)("C03").ToString Mod mydt2.Rows(i)("UnitQty").ToString
            mydt2.Rows(i)("PurQty") = mysum       '進貨量
            mydt2.Rows(i)("PurQtyMod") = mymod       '進貨量

        Next
    End Sub


    Private Sub ButtonInvalid_Click(sender As Object, e As EventArgs) Handles ButtonInvalid.Click
        ' "9" is the same status code that ChackDataDelete reports as no longer needed.
        pri_RequisitionState("9", ButtonInvalid.Text)
    End Sub

    Private Sub ButtonInvalidUn_Click(sender As Object, e As EventArgs) Handles ButtonInvalidUn.Click
        ' "1" is passed to undo the invalid state.
        pri_RequisitionState("1", ButtonInvalidUn.Text)
    End Sub

    Private Sub frmPurchase0_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F8 opens the permission view for this form's myFromID.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub
End Class
