' Drives the purchase requisition screen through loading, browsing, adding, changing, saving,
' deleting, lookup and copying, plus editing the lines grid. The shared flag myDataFlag selects
' the mode: cmdAdd and a copy set it to 1, cmdEdit to 2, and cancel, save and load set it back to
' 0. mydt1 holds the header rows that myRS binds to, and mydt2 holds the lines that subShowData
' reloads. Locks/UnLocks and SetButtons2 are always called as a pair to switch between browsing
' and entry. Saving writes the header and its lines in one transaction, refills mydt1 and returns
' to the saved row by its key (A01, A02).
Partial Public Class frmPurchase0

    ''' <summary>
    ''' Fills the store and location lists, applies the rights of screen 1094, loads the requisitions
    ''' (TBB022L) of the last months, or the one asked for, and shows the last in browse mode.
    ''' </summary>
    Private Sub frmPurchase0_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & fw("進貨申購單")
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            ' The four right flags filled here are what enable add, edit, delete and print on the
            ' next line.
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ' Starts on the same location value that cmdAdd resets to, so the loaded list and a
            ' new requisition use the same A02.
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC09.SelectedValue = PuWarehouse
            ' The tag is "A" when barcodes are in use and "B" otherwise, and the caption follows
            ' the same choice.
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            ' When opened for a given received ID, the list is built from that ID and adding,
            ' lookup and copy are disabled; edit and delete are also disabled unless PribolEdit is
            ' set.
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, "", "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : Ccopy.Enabled = False
                If PribolEdit = False Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' The two-column key is what lets Rows.Find in cmdUpdate and Cquest locate a
            ' requisition again after a refill; without a primary key, Find throws.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
            Locks()
            SetButtons2(True)
            myDataFlag = 0
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' Any failure while loading closes the form instead of leaving it half filled.
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "TxtIn", Windows.Forms.ImeMode.Disable)
    End Sub

    Private Sub frmPurchase0_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmPurchase0_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size; later resizes rescale the controls through
        ' SubAutoFromX when the width differs from the recorded one by more than 10 pixels.
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The grid starts 45 px below the scan box and leaves a 35 px bottom margin, e.g. scan box
        ' at Y=60 and form height 600 give top 105 and height 600-(60+45+35)=460.
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
    End Sub

    ''' <summary>Enter in the lines grid moves to the next cell of the row instead of the next row.</summary>
    Private Sub frmPurchase0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            ' Hidden columns are skipped, e.g. from column 3 with column 4 hidden the cursor goes
            ' to column 5; on the last visible column the key is still handled, so the cursor
            ' stays in the row.
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        ' At the first record no move or reload happens; message 1221 is shown instead.
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        ' At the last record message 1220 is shown instead of moving.
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' New requisition: numbered on saving, dated today, for the locked employee and this location,
    ''' with an empty line list.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' The flag is set first so that subShowData keeps the header values set below instead
            ' of overwriting them from myRS, and UnLocks enables the location combo.
            myDataFlag = 1
            ' The number is a placeholder until cmdUpdate allots the real one; state "1" matches
            ' what the insert writes.
            TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays() : TxtC05.Text = "" : TxtC06.Text = "1"
            TxtC08.Text = Pub鎖定員工碼.Trim : LabC08.Text = Pub鎖定員工姓名.Trim
            ComboA02.SelectedValue = "A" : ComboC09.SelectedValue = PuWarehouse
            LabType.Text = "" : LabEditEND.Text = ""
            subShowData(True, False)
            UnLocks()
            SetButtons2(False)
            TxtIn.Focus()
        Catch ex As Exception
            ' On failure the form returns to browsing.
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused once the requisition is turned into a purchase order or dropped.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' A non-empty text from ChackDataDelete stops the change before the flag moves off 0.
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then MsgBox_fw(fw(msg), MsgBoxStyle.OkOnly, "") : Exit Sub
        ' Flag 2 keeps the location combo locked in UnLocks and makes cmdUpdate run the update
        ' branch instead of the insert.
        myDataFlag = 2
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The flag is reset before subShowData so the header is read back from myRS and the lines
        ' from the database, discarding everything typed.
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True)
    End Sub

    ''' <summary>
    ''' Saves the header (TBB022L) and its lines (TBB023L) in one transaction, then reloads the list
    ''' and shows the saved requisition.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' Commits the cell being typed so that its value is in mydt2 before the checks and
            ' sums.
            DataGridView1.EndEdit()
            ' When changing, the state is checked again, so a requisition that was turned into an
            ' order or dropped in the meantime is still refused.
            Dim strErr As String = IIf(myDataFlag = 2, ChackDataDelete(), "")
            ' Each check appends its message; all failures are gathered and raised once. The
            ' limits are 5 characters for location, 12 for employee and 255 for note.
            strErr &= ChackFun.ChackDay(TxtC01.Text, fw("日期"), True)
            strErr &= ChackFun.ChackData(ComboC09.SelectedValue & "", fw("申購據點"), 5, True)
            strErr &= ChackFun.ChackData(TxtC08.Text, fw("申購人員"), 12, False)
            strErr &= ChackFun.ChackData(TxtC05.Text, fw("備註"), 255, False)
            ' Lines whose item code C01 is blank don't count, so at least one coded line is
            ' needed.
            If mydt2.Select("C01<>''").Length = 0 Then strErr &= fw("請輸入申購商品")
            If strErr <> "" Then
                Err.Description = strErr
                ' Raising jumps to the outer Catch, so nothing is written.
                Err.Raise(1)
            End If
            ' Recomputed so that the header total prosum (C07) matches the lines about to be
            ' saved.
            SamMoney(prosum, allsum)
            sub_FormLoadMose(True)
            With AdoConn1.objCmd
                ' Header and lines commit together; any failure rolls both back and is raised
                ' again to the outer handler.
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    If myDataFlag = 1 Then
                        ' The number is allotted from the date C01 inside the transaction; TxtA01
                        ' then holds it for the line inserts and for Find after reloading.
                        TxtA01.Text = NumberMY(AdoConn1, "TBB022L", "A01", TxtC01.Text)
                        ' A new header always starts in state '1', with C18 and C19 given the same
                        ' time; the update branch touches only C19.
                        SqlExecP(AdoConn1, "insert into TBB022L (A01,A02,C01,C05,C06,C07,C08,C09,C18,C19) values (?,?,?,?,'1',?,?,?,?,?)",
                                 TxtA01.Text, ComboA02.SelectedValue & "", TxtC01.Text, TxtC05.Text, prosum, TxtC08.Text.Trim, ComboC09.SelectedValue & "", dayHms(), dayHms())
                    Else
                        SqlExecP(AdoConn1, "update TBB022L set C01=?,C05=?,C07=?,C08=?,C09=?,C19=? where A01=? and A02=?",
                                 TxtC01.Text, TxtC05.Text, prosum, TxtC08.Text.Trim, ComboC09.SelectedValue & "", dayHms(), TxtA01.Text, ComboA02.SelectedValue & "")
                        ' Old lines are deleted and rewritten from the grid rather than matched
                        ' row by row.
                        SqlExecP(AdoConn1, "delete from TBB023L where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    End If
                    ' Line numbers A03 count only coded rows, e.g. rows with codes X, blank, Y get
                    ' 1 and 2.
                    Dim seq As Integer = 0
                    For Each r As DataRow In mydt2.Rows
                        If Trim(r("C01") & "") = "" Then Continue For
                        seq += 1
                        SqlExecP(AdoConn1, "insert into TBB023L (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07) values (?,?,?,?,?,?,?,?,?,?)",
                                 TxtA01.Text, ComboA02.SelectedValue & "", seq, Trim(r("C01") & ""), Trim(r("C02") & ""),
                                 CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C05")), CDBL_X(r("C06")), Trim(r("Flag") & ""))
                    Next
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            ' The list is refilled with an empty ID, not PA01 or PriByReceivedID.
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            ' Back to browsing before subShowData, so the header is read from the saved row.
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            SetButtons2(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The busy cursor is cleared on every path, including failed checks.
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Deletes the shown requisition and its lines unless it is turned into a purchase order or dropped.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
            Dim msg As String = ChackDataDelete()
            If msg <> "" Then
                ' A refused state is raised to the Catch below and shown there.
                Err.Description = fw(msg)
                Err.Raise(1)
            End If
            If MsgBox_fw(LanguageText("1219", "") & " " & TxtA01.Text, MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    ' Lines are deleted before their header, in the same transaction.
                    SqlExecP(AdoConn1, "delete from TBB023L where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    SqlExecP(AdoConn1, "delete from TBB022L where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            ' Drops the row from the bound list; subShowData then shows the new current row, or
            ' blanks when none is left.
            myRS.RemoveCurrent()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' 查詢 finds a requisition through the lookup screen and shows it; 歷史代入 shows it in copy mode.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aRet() As String = Nothing, aWhere() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aRet, aWhere, False, "", False)
            ' Cancelling the lookup leaves the list as it was.
            If Not frmPurchaseQuest0.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aRet, aWhere, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "") Then Exit Sub
            ' aWhere is padded to 11 entries, with Nothing replaced by "", so every index that
            ' fun_FormSQL_QuestToForm reads exists.
            ReDim Preserve aWhere(10)
            For i As Integer = 0 To 10
                If aWhere(i) Is Nothing Then aWhere(i) = ""
            Next
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aWhere, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' aRet(1) is the picked requisition number, found with the current location as the
            ' second key column.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), ComboA02.SelectedValue}))
            ' For Ccopy, subShowData keeps the loaded lines, replaces the number with the
            ' placeholder and sets the flag to 1.
            subShowData(True, sender Is Ccopy)
            ' Only a copy gets here with flag 1: it is dated today and opened for entry like a new
            ' requisition.
            If myDataFlag = 1 Then TxtC01.Text = Cdays() : UnLocks() : SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Double-clicking an item name opens the item picker; the picked items become lines.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Acts only while adding or changing, and only on the item-name column.
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> ColC01Name Then Exit Sub
        Dim aItems() As String = Nothing, outCode As String = ""
        If frmItemSelectAll.gHelp(aItems, "1", "2", ComboA02.SelectedValue, outCode, ComboC09.SelectedValue, False, "", Me, Nothing, False, "", False) Then
            ' A literal is passed for the ByRef message, so the list of codes that were not found
            ' is not kept.
            SaleCodeAdd(aItems, "", 1, 0, 0)
            SamMoney(prosum, allsum)
        End If
    End Sub

    ''' <summary>The cell being typed in is shown in the entry colour.</summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' Only cells in entry mode are coloured, while CellLeave clears the colour in every mode.
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>Quantities and price must be numbers; a wrong entry is refused with a message.</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColPurQty, ColPurQtyMod, ColC03, ColC04
                ' A blank entry is allowed; a non-numeric one cancels validation and keeps the
                ' cursor in the cell.
                If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then
                    MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "")
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>After a line is accepted the totals are summed again.</summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        SamMoney(prosum, allsum)
        ' Header sums are refreshed only when the grid has rows.
        If DataGridView1.RowCount <> 0 Then getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
    End Sub

    ''' <summary>Header fields can't be typed in; the lines are read only.</summary>
    Private Sub Locks()
        ' TxtA01 is locked here but never unlocked by UnLocks, so the number can't be typed.
        For Each t As TextBox In {TxtA01, TxtC01, TxtC05, TxtC08}
            t.ReadOnly = True : t.BackColor = LockColor
        Next
        ' The A02 combo is never enabled again by UnLocks.
        ComboA02.Enabled = False : ComboC09.Enabled = False
        TxtIn.Enabled = False : DataGridView1.ReadOnly = True
    End Sub

    ''' <summary>Adding or changing: date, note, employee, location and the lines can be typed in.</summary>
    Private Sub UnLocks()
        For Each t As TextBox In {TxtC01, TxtC05, TxtC08}
            t.ReadOnly = False : t.BackColor = UnLockColor
        Next
        ' The location can be picked only when adding; when changing it stays as saved.
        ComboC09.Enabled = (myDataFlag = 1)
        TxtIn.Enabled = True : DataGridView1.ReadOnly = False
    End Sub

    ''' <summary>Browse buttons when bVal; save and cancel while adding or changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal : Cquest.Visible = bVal
        cmdPrn.Visible = bVal : cmdClose.Visible = bVal : Cbarcode.Visible = bVal : cmdinout.Visible = bVal
        ' cmdZero is shown only during entry, together with save and cancel.
        cmdUpdate.Visible = Not bVal : cmdCancel.Visible = Not bVal : cmdZero.Visible = Not bVal
    End Sub

End Class
