' Runs the transfer-request screen: browsing a list of requests, editing a request's header and
' line grid, saving or deleting it inside a transaction, and side actions such as printing, Excel
' import and barcode entry. myDataFlag sets the mode (0 browse, 1 new request, 2 changing one),
' and handlers that touch data check it first, while Locks, UnLocks and SetButtons2 switch the
' controls to match. mycnStr holds the list query; ReloadList reruns it into mydt1 behind myRS and
' repositions. subShowData then copies the current row into the controls, and ShowGrid loads its
' lines into mydt2. Saving validates everything, writes TBB109 and the lines, commits, and reloads
' the list on the saved number.
Partial Public Class frmTransferMaster1
    ' The handlers of the transfer request (調撥申請, TBB109 with its lines in TBB110), as frmTransferMaster's for TBB107.
    ' C07 is "0" for a request and "1" once it is turned into a transfer (C06 its number, see frmTransferMasterQuest1).

    Dim mydt1 As DataTable
    ''' <summary>
    ''' The list query that ReloadList reruns; a query pick sets it, and cmdUpdate builds the
    ''' default form query when it is still empty or after an add.
    ''' </summary>
    Dim mycnStr As String
    ''' <summary>
    ''' The code here only ever increments this, so scrolling loads grid pictures once, on the first
    ''' scroll while images are shown.
    ''' </summary>
    Dim load_pic_x As Integer = 0

    ''' <summary>Shows the current request of the list and, when asked, its lines.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        ' Filled once, on first use, with status codes 0 and 1 and their labels.
        If ComboC07.Items.Count = 0 Then ComboListsNotDB(ComboC07, {"0", "1"}, {fw("申請單"), fw("已轉調撥單")})
        Dim has As Boolean = myRS.Count > 0
        ' The column is the box name after its three-letter prefix, e.g. TxtC04 reads C04; with an
        ' empty list every box is cleared.
        For Each t As TextBox In {TxtA01, TxtC01, TxtC04, TxtC05, TxtC06}
            t.Text = If(has, Trim(myRS.Current(t.Name.Substring(3)) & ""), "")
        Next
        ComboC02.SelectedValue = If(has, Trim(myRS.Current("C02") & ""), "")
        ComboC03.SelectedValue = If(has, Trim(myRS.Current("C03") & ""), "")
        ' An empty list shows status 0 rather than no status.
        ComboC07.SelectedValue = If(has, Trim(myRS.Current("C07") & ""), "0")
        ' Passing False refreshes only the header and leaves the lines in mydt2 as they are.
        If OpBoolShowGrid Then ShowGrid()
    End Sub

    ''' <summary>Browse mode: the header can't be typed in.</summary>
    Private Sub Locks()
        ' ComboC07 is locked here but UnLocks never opens it, so the status is never typed in.
        For Each c As Control In {TxtC01, TxtC04, TxtC05, ComboC02, ComboC03, ComboC07}
            ' Text boxes stay enabled and are made read-only below, while the combos are disabled.
            c.BackColor = LockColor : c.TabStop = False : c.Enabled = TypeOf c Is TextBox
        Next
        TxtC01.ReadOnly = True : TxtC04.ReadOnly = True : TxtC05.ReadOnly = True
        DataGridView1.ReadOnly = True
    End Sub

    ''' <summary>While changing: the message when the request was deleted meanwhile or is already a transfer; "" otherwise.</summary>
    Private Function ChackDataDelete() As String
        ' Only change mode is checked, so cmdDelete briefly sets myDataFlag to 2 to get this
        ' check.
        If myDataFlag <> 2 Then Return ""
        Dim c07 As String = SqlValueP(AdoConn1, "select C07 from TBB109 where A01=?", TxtA01.Text.Trim)
        ' Existence is tested before status, so a deleted request reports the deleted message even
        ' though c07 then came back empty.
        If SqlValueP(AdoConn1, "select A01 from TBB109 where A01=?", TxtA01.Text.Trim) = "" Then Return fw("此調撥申請單已被刪除，無法更新!!")
        If c07.Trim = "1" Then Return fw("此調撥申請單已轉調撥單，無法異動!!")
        Return ""
    End Function

    ''' <summary>Reads the list again (mycnStr) and shows request a01.</summary>
    Private Sub ReloadList(ByVal a01 As String)
        mydt1 = SqlTableP(AdoConn1, mycnStr)
        ' The key on A01 lets Rows.Find locate a request by number.
        mydt1.PrimaryKey = {mydt1.Columns("A01")}
        myRS.DataSource = mydt1
        myRS.ResetBindings(False)
        ' A number not in the list, such as "" after a delete, makes Find return Nothing and
        ' IndexOf -1, so Max moves to the first row.
        myRS.Position = Math.Max(0, mydt1.Rows.IndexOf(mydt1.Rows.Find(a01)))
        subShowData(True)
    End Sub

    ''' <summary>
    ''' One handler for the four move buttons; the sender decides the move.
    ''' </summary>
    Private Sub cmdFirst_Click(sender As Object, e As EventArgs) Handles cmdFirst.Click, cmdPrevious.Click, cmdNext.Click, cmdLast.Click
        If myRS.Count <= 0 Then Exit Sub
        ' First and Previous are the backward moves; at position 0 they only show a message.
        Dim back As Boolean = sender Is cmdFirst Or sender Is cmdPrevious
        If back AndAlso myRS.Position = 0 Then MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        ' At the last row Next and Last only show a message, e.g. with 5 rows at position 4.
        If Not back AndAlso myRS.Position >= myRS.Count - 1 Then MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        If sender Is cmdFirst Then
            myRS.MoveFirst()
        ElseIf sender Is cmdPrevious Then
            myRS.MovePrevious()
        ElseIf sender Is cmdNext Then
            myRS.MoveNext()
        Else
            myRS.MoveLast()
        End If
        ' Every move reloads the lines of the newly shown request.
        subShowData(True)
    End Sub

    ''' <summary>調出查詢 / 調入查詢 (flag 1): picks requests in frmTransferMasterQuest1 and lists them.</summary>
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click, Cquest1.Click
        ' Cquest1 gives flag "1", which queries by the incoming site (ComboC03, mode "B"); Cquest
        ' queries by the outgoing site (ComboC02, mode "A").
        Dim flag As String = IIf(sender Is Cquest1, "1", "")
        Dim cols() As String = Nothing, lens() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing
        Try
            Dim sql As String = fun_FormSQL(Me, cols, lens, aRet, aSel, False, flag, False)
            Dim q As New frmTransferMasterQuest1
            ' If the pick is cancelled the list is left as it was.
            If Not q.gHelp(MBastIn.LanguageText("1298", ""), sql, cols, lens, aRet, aSel, "", IIf(flag = "1", ComboC03.SelectedValue, ComboC02.SelectedValue) & "", IIf(flag = "1", "B", "A")) Then Exit Sub
            ' Paired with the call in Finally, which runs whether the pick succeeds or fails.
            sub_FormLoadMose(True)
            ' The picked conditions become the stored list query, so later saves reload this same
            ' list.
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, flag, "")
            ReloadList(aRet(1))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If myRS.Count <= 0 Then Exit Sub
        Try
            ' Set before the check because ChackDataDelete only checks in change mode; the Catch
            ' puts it back to 0 so a refused edit stays in browse mode.
            myDataFlag = 2
            Dim msg As String = ChackDataDelete()
            If msg <> "" Then Err.Description = msg : Err.Raise(1)
            ' Lines are reloaded from the database so the edit starts from what is stored.
            ShowGrid()
            UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Reset before subShowData so ShowGrid reads the stored lines by number instead of the
        ' empty table it gives a new request, discarding unsaved edits.
        myDataFlag = 0
        SetButtons2(True, True, False, False)
        subShowData(True)
        Locks()
    End Sub

    ''' <summary>Checks the screen, then writes the request (C07 0) and its lines (DtillUpdate) in one transaction and lists it.</summary>
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        Dim msg As String = ""
        Try
            ' Messages are gathered rather than raised one by one, so the user sees every problem
            ' at once.
            msg = ChackDataDelete()
            ' Commits the cell still being typed into mydt2 before anything is checked or saved.
            DataGridView1.EndEdit()
            msg &= ChackFun.ChackDay(TxtC01.Text, "日期", True)
            msg &= ChackFun.ChackData(TxtC05.Text, "備註", 255, False)
            msg &= ChackFun.ChackData(ComboC02.SelectedValue & "", "調出據點", 5, True)
            msg &= ChackFun.ChackData(ComboC03.SelectedValue & "", "調入據點", 5, True)
            If TxtC04.Text.Trim = "" Then
                msg &= fw("請輸入調撥人員。")
            ElseIf SqlValueP(AdoConn1, "select A01 from TBA007 where A01=?", TxtC04.Text.Trim) = "" Then
                msg &= fw("員工代號不存在!!")
            End If
            ' Tested only when all else passed, and it replaces msg rather than adding to it.
            If msg = "" AndAlso ComboC02.SelectedValue & "" = ComboC03.SelectedValue & "" Then msg = fw("調撥 出/入 據點不能是同一個。")
            ' Raising jumps to the outer Catch, which shows the message; nothing has been written
            ' yet.
            If msg <> "" Then Err.Description = msg : Err.Raise(1)
            Try
                ' Every write below goes through AdoConn1, whose command carries this transaction,
                ' so header and lines commit or roll back together.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                If myDataFlag = 1 Then
                    ' A new request's number is generated from TBB109's A01 and the date in
                    ' TxtC01.
                    TxtA01.Text = NumberMY(AdoConn1, "TBB109", "A01", TxtC01.Text, False)
                    ' A new request starts with an empty C06 and status 0.
                    SqlExecP(AdoConn1, "insert into TBB109 (A01,C01,C02,C03,C04,C05,C06,C07) values (?,?,?,?,?,?,'','0')",
                             TxtA01.Text, TxtC01.Text, ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", TxtC04.Text.Trim, TxtC05.Text)
                Else
                    ' A change rewrites the header fields only; C06 and C07 are left as stored.
                    SqlExecP(AdoConn1, "update TBB109 set C01=?,C02=?,C03=?,C04=?,C05=? where A01=?",
                             TxtC01.Text, ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", TxtC04.Text.Trim, TxtC05.Text, TxtA01.Text)
                End If
                ' A failure writing the lines raises into the inner Catch, which rolls back the
                ' header too.
                If Not DtillUpdate(AdoConn1, msg) Then Err.Description = msg : Err.Raise(1)
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                ' After a failed add the box goes back to its placeholder text, so no unsaved
                ' number is shown.
                If myDataFlag = 1 Then TxtA01.Text = fw("自動編號")
                Err.Description = ex.Message
                Err.Raise(1)
            End Try
            ' After an add, or with no list query yet, the default form query is used so the new
            ' request appears; a change keeps the user's query.
            If myDataFlag = 1 OrElse mycnStr = "" Then mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            ' Back to browse before ReloadList, so ShowGrid loads the saved lines by number.
            myDataFlag = 0
            ReloadList(TxtA01.Text)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Deletes the shown request (not one already turned into a transfer) with its lines, in one transaction.</summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If myRS.Count <= 0 Then Exit Sub
        Try
            ' Change mode is set only for ChackDataDelete and reset at once, so a refusal or a
            ' cancelled confirmation leaves the form in browse mode.
            myDataFlag = 2
            Dim msg As String = ChackDataDelete()
            myDataFlag = 0
            If msg <> "" Then Err.Description = msg : Err.Raise(1)
            ' Anything but OK leaves the request untouched.
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & TxtA01.Text, MsgBoxStyle.OkCancel, PuMsgHand) <> vbOK Then Exit Sub
            Try
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                ' Line tables are cleared first and the header TBB109 last, all by A01 inside one
                ' transaction.
                For Each t As String In {"TBB110GS", "TBB110GR", "TBB110", "TBB109"}
                    SqlExecP(AdoConn1, "Delete From " & t & " Where A01=?", TxtA01.Text.Trim)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = ex.Message
                Err.Raise(1)
            End Try
            ' "" makes ReloadList show the first request of the refreshed list.
            ReloadList("")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub Cbarcode_Click(sender As Object, e As EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New frmBarcode2 With {.Owner = Me}
        f.TextBoxIN.Text = TxtA01.Text
        f.ShowDialog()
    End Sub

    ''' <summary>匯入: Excel rows (item code in A, quantity in F) become lines of a new request.</summary>
    Private Sub cmdInput_Click(sender As Object, e As EventArgs) Handles cmdInput.Click
        ' Nothing is done when the sheet read returns Nothing.
        Dim dt As DataTable = frmTransferMaster.TransferSheet(Me)
        If dt Is Nothing Then Exit Sub
        ' From browse mode an add is started first.
        If myDataFlag = 0 Then cmdAdd_Click(cmdAdd, EventArgs.Empty)
        ' Lines are added only if the form is now in add or change mode, so if starting the add
        ' fails nothing is imported; in change mode rows go to the shown request.
        If myDataFlag <> 0 Then SaleCodeAdd_TraMas(dt)
    End Sub

    Private Sub cmdPrn_Click(sender As Object, e As EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        frmTransferMaster.PrintTransfer("TBB109", TxtA01.Text.Trim, Me)
    End Sub

    Private Sub cmdPrn1_Click(sender As Object, e As EventArgs) Handles cmdPrn1.Click
        Dim f As New prnItemSaleMoth With {.Owner = Me}
        f.Show()
        f.CheckBox8.Checked = True
    End Sub

    Private Sub cmdsetup_Click(sender As Object, e As EventArgs) Handles cmdsetup.Click
        For Each c As ComboBox In {ComboC789, ComboC790}
            ' Each setting combo is filled once with A and B and their labels.
            If c.Items.Count = 0 Then ComboListsNotDB(c, {"A", "B"}, {fw("列印"), fw("不列印")})
        Next
        ComboC789.SelectedValue = PuC789 : ComboC790.SelectedValue = PuC790
        panOut1.Visible = True
        panOut1.BringToFront()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        panOut1.Visible = False
    End Sub

    Private Sub ComboC789_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC789.SelectionChangeCommitted, ComboC790.SelectionChangeCommitted
        Dim c789 As String = ComboC789.SelectedValue & "", c790 As String = ComboC790.SelectedValue & ""
        ' The statement has no WHERE, so it sets C789 and C790 on every row of TBA001M; the public
        ' values are then kept in step.
        SqlExecP(AdoConn1, "update TBA001M set C789=?,C790=?", c789, c790)
        PuC789 = c789 : PuC790 = c790
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Tag "A" pairs with the barcode label and "B" with the item-code label; any other tag,
        ' such as an empty one, becomes "A". The tag is passed to the lookup in TxtIn_KeyPress.
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub TxtIn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Only Enter with some text, and only while adding or changing, triggers a lookup.
        If e.KeyChar <> Chr(13) OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        Dim dt As DataTable = Nothing, msg As String = ""
        Try
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt, msg) Then Err.Description = msg : Err.Raise(1)
            ' The first matching row is added with quantity 1 and its lot, expiry date and GS
            ' values.
            SaleCodeAdd({dt.Rows(0)("A01") & ""}, Nothing, True, 1, dt.Rows(0)("批號") & "", dt.Rows(0)("有效日") & "", dt.Rows(0)("GS") & "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Cleared in Finally, so the box is empty for the next entry even after a failed
            ' lookup.
            TxtIn.Text = ""
        End Try
    End Sub

    Private Sub TxtC01_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub TxtC04_DoubleClick(sender As Object, e As EventArgs) Handles TxtC04.Click, TxtC04.DoubleClick
        If TxtC04.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC02, "", "")
        ' An empty result means nothing was picked.
        If s.Trim = "" Then Exit Sub
        ' The pick comes back as code and name joined by "|_|"; the code goes to TxtC04 and the
        ' name to Label3.
        Dim a() As String = Split(s, "|_|")
        TxtC04.Text = a(0) : Label3.Text = a(1)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Indexes past mydt2's rows, such as the grid's new-row line, are ignored, as is browse
        ' mode.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse myDataFlag = 0 Then Exit Sub
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "G1D"
                ' G1D deletes the line after a confirmation that shows the item name.
                If MsgBox_fw(LanguageText("1219", "") & strNewLine & mydt2.Rows(e.RowIndex)("C01Name") & "", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then mydt2.Rows.RemoveAt(e.RowIndex)
            Case "C01"
                Dim aRet() As String = Nothing, aSel() As String = Nothing, lRet As Boolean, tb As DataTable = Nothing
                itemqryhead(aRet, aSel, lRet, tb, Me, mydt2.Rows(e.RowIndex)("C01") & "")
                If Not lRet OrElse aRet(1) & "" = "" Then Exit Sub
                ' A row that already holds an item is removed before the picked item is added, so
                ' the pick replaces it; an empty row is left as it is.
                If mydt2.Rows(e.RowIndex)("C01") & "" <> "" Then mydt2.Rows.RemoveAt(e.RowIndex)
                SaleCodeAdd({aRet(1)})
        End Select
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then
            ' Clicking the header of column 0 only shows a usage hint.
            If e.ColumnIndex = 0 Then MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' Only the btnR column reacts, and only on a row with an item code.
        If e.RowIndex >= mydt2.Rows.Count OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "btnR" Then Exit Sub
        Dim item As String = mydt2.Rows(e.RowIndex)("C01") & ""
        If item.Trim = "" Then Exit Sub
        Dim f As New prnItemList With {.Owner = Me}
        f.gHelp(item.Trim, ComboC02.SelectedValue & "", "0")
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "C01Name" Then Exit Sub
        Dim aItems() As String = Nothing, outCode As String = ""
        ' Several items can be picked at once, filtered by the outgoing site.
        If frmItemSelectAll.gHelp(aItems, "1", "2", ComboC02.SelectedValue, outCode, ComboC02.SelectedValue, False, "", Me, Nothing, False, "", False) Then SaleCodeAdd(aItems)
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' The entered cell is highlighted only while editing; CellLeave clears it in any mode, so
        ' no highlight is left behind.
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    Private Sub DataGridView1_CellValidated(sender As Object, e As EventArgs) Handles DataGridView1.CellValidated, DataGridView1.DataBindingComplete
        If DataGridView1.RowCount = 0 Then Exit Sub
        ' Totals are recomputed after each validated cell and after every binding; an empty grid
        ' is skipped.
        getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 6, False, Nothing, False)
        ' Row heights are reset only after binding, not on each cell.
        If TypeOf e Is DataGridViewBindingCompleteEventArgs Then reGVHight(DataGridView1, PuBigImageHight, 55, 3)
    End Sub

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Only a non-empty quantity cell (C02) is checked, and only while editing.
        If myDataFlag = 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "C02" OrElse e.FormattedValue.ToString = "" Then Exit Sub
        If Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then Exit Sub
        Dim MyStr As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
        DataGridView1.Rows(e.RowIndex).ErrorText = MyStr
        ' Cancel keeps the user in the cell, and CancelEdit puts back the previous value.
        e.Cancel = True
        DataGridView1.CancelEdit()
        MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Column 6 is forced numeric: a cleared cell holds DBNull, which IsNumeric rejects, so it
        ' becomes 0.
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> 6 Then Exit Sub
        If Not IsNumeric(mydt2.Rows(e.RowIndex)(6)) Then mydt2.Rows(e.RowIndex)(6) = 0
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        ' Y = 55 marks the enlarged layout; a header double-click toggles between the normal
        ' layout below TxtIn and the enlarged one with big images.
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, 1, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, 1, True)
        End If
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' The grid's own data-error exception is suppressed; bad values are handled by
        ' CellValidating and CellValueChanged.
        e.ThrowException = False
    End Sub

    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        If Not PubItemImageShow Then Exit Sub
        ' The picture column's width follows the layout: the big image height when enlarged, 60
        ' otherwise.
        DataGridView1.Columns(1).Width = If(DataGridView1.Location.Y = 55, PuBigImageHight, 60)
        If load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, 1, 0, "C01")
        lblimg.Visible = False : lblimg.Refresh()
        load_pic_x += 1
    End Sub

    ''' <summary>備註: the transfer's note (TxtC05, TBB109 C05), changed in the message screen outside of editing, as the receipts' note link; saved at once.</summary>
    Private Sub LKC05_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC05.LinkClicked
        ' The note is edited only in browse mode on a shown request; it is saved to TBB109 C05
        ' through myRS.
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        frmMessage.EditDocumentNote(Me, TxtC05, myRS, "TBB109", "C05", TxtA01.Text)
    End Sub

End Class
