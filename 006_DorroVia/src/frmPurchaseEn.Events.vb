' Runs a purchase order entry screen over the order headers (TBB022Q) and their lines (TBB023Q).
' Loading or querying fills mydt1 and binds it to myRS. subShowData copies the current header into
' the controls and loads its lines into mydt2, which the grid edits. Saving writes the header and
' the lines in one transaction, refills mydt1 and moves myRS back to the saved key. myDataFlag is
' the shared mode: 0 is browse, 1 is add and 2 is edit. Each change of mode is paired with Locks
' or UnLocks and with SetButtons2, so the editable fields and the visible buttons follow the flag.
Partial Public Class frmPurchaseEn

    ''' <summary>
    ''' Fills the store and location lists, applies the rights of screen 1096, joins the grid, rate
    ''' and tax handlers, loads the foreign purchase orders (TBB022Q) of the last months, or the one
    ''' asked for, and shows the last in browse mode.
    ''' </summary>
    Private Sub frmPurchaseEn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        AddHandler DataGridView1.Scroll, AddressOf DataGridView1_Scroll
        AddHandler TxtC78.DoubleClick, AddressOf TxtC78_DoubleClick
        AddHandler LinkC37.LinkClicked, AddressOf LinkC37_LinkClicked
        AddHandler LKC14.LinkClicked, AddressOf LKC14_LinkClicked
        AddHandler LinkLabel1.LinkClicked, AddressOf LinkLabel1_LinkClicked
        Try
            ' The four rights flags read on the next line after this call decide which of add,
            ' edit, delete and print start enabled.
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC09.SelectedValue = PuWarehouse
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            ' A given order number opens the screen on that one order. Adding, querying and
            ' copying are then turned off.
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, "", "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : Ccopy.Enabled = False
                ' In a single-line If, every statement after Then is conditional, so edit and
                ' delete are both turned off only when PribolEdit is False.
                If PribolEdit = False Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", True, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' The key (A01, A02) is what Rows.Find relies on after saving and after a query. Clear
            ' and Fill keep it, so it is set only here.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            ' MoveLast shows the last row the query returned. With an empty result, subShowData
            ' shows a blank header.
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
            Locks()
            SetButtons2(True)
            ' The form opens in browse mode (0). cmdAdd sets 1 and cmdEdit sets 2, which decides
            ' whether saving inserts or updates.
            myDataFlag = 0
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' Any failure while loading closes the form rather than leaving it half bound.
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "TxtIn", Windows.Forms.ImeMode.Disable)
    End Sub

    Private Sub frmPurchaseEn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Both tables belong to this form, so they are released when it closes.
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmPurchaseEn_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' While the form is minimized its size means nothing for layout, so nothing is moved.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the baseline size. After that, a width change of more than
        ' 10 pixels rescales the controls from the recorded width.
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The grid starts 45 px below the scan box and leaves 35 px at the bottom. For example,
        ' with TxtIn at Y 100 in a form 600 high, the top is 145 and the height is 600 - 180 =
        ' 420.
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
    End Sub

    ''' <summary>Enter in the lines grid moves to the next cell of the row instead of the next row.</summary>
    Private Sub frmPurchaseEn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            ' Enter is marked handled before the move, so the grid never takes it as a move to the
            ' next row, even when no visible column is left.
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            ' Hidden columns are skipped. From column 2, with column 3 hidden and column 4
            ' visible, the cell moves to column 4. Past the last visible column the current cell
            ' stays put.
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
        ' With no orders there is nothing to move to. At either end a message is shown instead of
        ' moving.
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>New order: numbered on saving, dated today, for the locked employee and this location.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            myDataFlag = 1
            ' The text shown as the number is only a placeholder. The real number is drawn inside
            ' the save transaction.
            TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays()
            ' Text fields are cleared and amount fields set to "0", so the CDBL_X conversions on
            ' saving always get a number.
            For Each t As TextBox In {TxtC02, TxtC05, TxtC06, TxtC78, TxtC79}
                t.Text = ""
            Next
            For Each t As TextBox In {TxtC07, TxtC14, TxtC15, TxtC25}
                t.Text = "0"
            Next
            TxtC08.Text = Pub鎖定員工碼.Trim : LabC08.Text = Pub鎖定員工姓名.Trim : LKC02.Text = fw("廠商")
            ComboA02.SelectedValue = "A" : ComboC09.SelectedValue = PuWarehouse
            LabType.Text = "" : LabEditEND.Text = ""
            ' The lines are loaded again for the placeholder number now in TxtA01.
            subShowData(True, False)
            UnLocks()
            SetButtons2(False)
            TxtC02.Focus()
        Catch ex As Exception
            ' A failure returns the flag to browse, so a later save can't take the insert path.
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused once goods are received, paid or closed against the order.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' ChackDataDelete gives a message when the order may no longer be changed. An empty string
        ' lets editing go ahead.
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        ' Flag 2 makes cmdUpdate check the refusal again and update in place instead of inserting.
        myDataFlag = 2
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel reads the current record and its lines again, which throws away any edits in the
        ' header and in mydt2.
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True)
    End Sub

    ''' <summary>
    ''' Saves the header (TBB022Q, not yet mailed to the supplier) and its lines (TBB023Q) in one
    ''' transaction, then reloads the list and shows the saved order. TxtC78/TxtC79 (currency and
    ''' rate) go to C26/C27.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' EndEdit commits the cell being typed into mydt2 before the checks and the line loop
            ' read it.
            DataGridView1.EndEdit()
            ' When editing, the refusal check runs again, because goods may have been received or
            ' paid since editing began.
            Dim strErr As String = IIf(myDataFlag = 2, ChackDataDelete(), "")
            strErr &= ChackFun.ChackDay(TxtC01.Text, fw("日期"), True)
            strErr &= ChackFun.ChackData(TxtC02.Text, fw("廠商"), 14, True)
            strErr &= ChackFun.ChackData(ComboC09.SelectedValue & "", fw("據點"), 5, True)
            strErr &= ChackFun.ChackData(TxtC08.Text, fw("採購人員"), 12, False)
            strErr &= ChackFun.ChackData(TxtC05.Text, fw("備註"), 255, False)
            strErr &= ChackFun.ChackData(TxtC78.Text, fw("幣別"), 10, False)
            ' The supplier code must exist in TBA006. A blank code is left to the required check
            ' on TxtC02 above.
            If TxtC02.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA006 where A01=?", TxtC02.Text.Trim) = "" Then strErr &= fw("錯誤!!廠商代碼不存在!!") & strNewLine
            ' At least one line needs an item code in C01. Lines with a blank code are skipped
            ' when saving.
            If mydt2.Select("C01<>''").Length = 0 Then strErr &= fw("請輸入採購商品")
            If strErr <> "" Then
                Err.Description = strErr
                ' Raising the collected messages jumps to the outer Catch, so nothing is written
                ' and the form stays in edit mode.
                Err.Raise(1)
            End If
            ' This call is paired with the one in Finally, so it is undone whether the save works
            ' or fails.
            sub_FormLoadMose(True)
            ' a02 is read once, so the header and every line are written under the same second key
            ' part.
            Dim a02 As String = ComboA02.SelectedValue & ""
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    If myDataFlag = 1 Then
                        ' On adding, the number is drawn from TBB022Q for the order date, inside
                        ' the transaction that inserts it.
                        TxtA01.Text = NumberMY(AdoConn1, "TBB022Q", "A01", TxtC01.Text)
                        ' C12 starts as 'Y', and C18 and C19 both get the current time. The update
                        ' below sets only C19, so C18 keeps the first save time.
                        SqlExecP(AdoConn1, "insert into TBB022Q (A01,A02,C01,C02,C05,C06,C07,C08,C09,C12,C14,C15,C18,C19,C25,C26,C27) values (?,?,?,?,?,?,?,?,?,'Y',?,?,?,?,?,?,?)",
                                 TxtA01.Text, a02, TxtC01.Text, TxtC02.Text.Trim, TxtC05.Text, TxtC06.Text.Trim, CDBL_X(TxtC07.Text), TxtC08.Text.Trim, ComboC09.SelectedValue & "",
                                 CDBL_X(TxtC14.Text), CDBL_X(TxtC15.Text), dayHms(), dayHms(), CDBL_X(TxtC25.Text), TxtC78.Text.Trim, CDBL_X(TxtC79.Text))
                    Else
                        ' C06 and the key are not in this update, so they keep the values they had
                        ' when the order was added.
                        SqlExecP(AdoConn1, "update TBB022Q set C01=?,C02=?,C05=?,C07=?,C08=?,C09=?,C14=?,C15=?,C19=?,C25=?,C26=?,C27=? where A01=? and A02=?",
                                 TxtC01.Text, TxtC02.Text.Trim, TxtC05.Text, CDBL_X(TxtC07.Text), TxtC08.Text.Trim, ComboC09.SelectedValue & "", CDBL_X(TxtC14.Text), CDBL_X(TxtC15.Text),
                                 dayHms(), CDBL_X(TxtC25.Text), TxtC78.Text.Trim, CDBL_X(TxtC79.Text), TxtA01.Text, a02)
                        ' All stored lines are deleted and written again from mydt2, so lines
                        ' removed in the grid disappear.
                        SqlExecP(AdoConn1, "delete from TBB023Q where A01=? and A02=?", TxtA01.Text, a02)
                    End If
                    ' A03 is renumbered from 1 over the lines that have an item code. For example,
                    ' lines blank, X, Y are stored as 1 and 2.
                    Dim seq As Integer = 0
                    For Each r As DataRow In mydt2.Rows
                        If Trim(r("C01") & "") = "" Then Continue For
                        seq += 1
                        SqlExecP(AdoConn1, "insert into TBB023Q (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07) values (?,?,?,?,?,?,?,?,?,?)",
                                 TxtA01.Text, a02, seq, Trim(r("C01") & ""), Trim(r("C02") & ""), CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C05")), CDBL_X(r("C06")), Trim(r("Flag") & ""))
                    Next
                    .Transaction.Commit()
                Catch ex As Exception
                    ' On any database error the header and the lines are both rolled back. The
                    ' error is then raised again for the outer handler.
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            mydt1.Clear()
            ' The list is read again so it includes a newly added order. Clear keeps the schema
            ' and the primary key used by Find below.
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' Find looks up the saved order by its key (number, A02) to move the current position
            ' to it.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, a02}))
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            SetButtons2(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on success and on failure, so the call made before the transaction is always
            ' undone.
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Deletes the shown order and its lines unless goods are received, paid or closed against it.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
            ' Deleting uses the stricter form of the check. Any message raised here stops the
            ' delete before the confirmation is asked.
            Dim msg As String = ChackDataDelete(True)
            If msg <> "" Then
                Err.Description = msg
                Err.Raise(1)
            End If
            If MsgBox_fw(LanguageText("1219", "") & " " & TxtA01.Text, MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    ' The lines are deleted before their header, in the same transaction, so no
                    ' lines are left without a header.
                    SqlExecP(AdoConn1, "delete from TBB023Q where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    SqlExecP(AdoConn1, "delete from TBB022Q where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            ' The row is removed from the list only after the commit. subShowData then shows the
            ' new current order, or a blank form when none is left.
            myRS.RemoveCurrent()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>查詢 finds an order through the lookup screen and shows it; 歷史代入 makes a new order from it.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aRet() As String = Nothing, aWhere() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aRet, aWhere, False, "", False)
            ' A False result means the lookup was cancelled, and the shown order stays as it was.
            If Not frmPurchaseQuestEn.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aRet, aWhere, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "") Then Exit Sub
            ' aWhere is padded to 11 entries, 0 to 10, and any Nothing becomes "". This works even
            ' if the lookup left the array Nothing, so the query builder always gets a full array.
            ReDim Preserve aWhere(10)
            For i As Integer = 0 To 10
                If aWhere(i) Is Nothing Then aWhere(i) = ""
            Next
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aWhere, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' aRet(1) gives the order number of the chosen row, and the current A02 completes the
            ' key.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), ComboA02.SelectedValue}))
            ' Only the copy button passes True. That shows the chosen order with a placeholder
            ' number and sets myDataFlag to 1.
            subShowData(True, sender Is Ccopy)
            ' After a copy, the order gets today's date and opens for editing as a new order.
            If myDataFlag = 1 Then TxtC01.Text = Cdays() : UnLocks() : SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        ' Mailing is offered only when an order number is shown.
        If TxtA01.Text.Trim <> "" Then subSendMail()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("8-01-1", "", "")
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub cmdinout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdinout.Click
        Dim frm As New frmMainprnPurchase
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>Opens the barcode screen on the order's items.</summary>
    Private Sub Cbarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim frm As New frmBarcode2
        frm.Owner = Me
        ' The order number is passed through the barcode screen's input box before that screen
        ' opens.
        frm.TextBoxIN.Text = TxtA01.Text
        frm.ShowDialog()
    End Sub

    ''' <summary>Switches the scan box between item barcode (Tag A) and item code (Tag B).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The mode follows Tag, not Checked, so each click flips the label and the Tag together
        ' from the state set when the form loaded.
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    ''' <summary>
    ''' A changed quantity or price gives the line its amount again; packs and loose units give the
    ''' quantity in stock units, and the quantity gives packs and loose units.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Changes are ignored in browse mode. A row index past mydt2's rows, such as the grid's
        ' blank new row, has no DataRow to update.
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Select Case e.ColumnIndex
            ' True works out the line from quantity and price. False works out the quantities
            ' between packs, loose units and stock units, as the summary describes.
            Case ColC03, ColC04 : pub_PurLineChanged(mydt2.Rows(e.RowIndex), True)
            Case ColPurQty, ColPurQtyMod : pub_PurLineChanged(mydt2.Rows(e.RowIndex), False)
            Case Else : Exit Sub
        End Select
        ' The totals are worked out again only after a handled column change.
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>Sums the line amounts; the order total (TxtC07) is that sum plus the tax when tax is charged.</summary>
    Private Sub SamMoney(ByRef prosum As Double, ByRef allsum As Double)
        ' prosum and allsum are passed by reference, so the caller's totals are updated by
        ' pub_PurTotal.
        pub_PurTotal(mydt2, TxtC14, TxtC07, prosum, allsum)
    End Sub

    ''' <summary>Header fields can't be typed in; the lines are read only.</summary>
    Private Sub Locks()
        ' TxtA01 and TxtC14 are locked here but left out of UnLocks, so the number and C14 can
        ' never be typed in.
        For Each t As TextBox In {TxtA01, TxtC01, TxtC02, TxtC05, TxtC08, TxtC14, TxtC15, TxtC25, TxtC78, TxtC79}
            t.ReadOnly = True : t.BackColor = LockColor
        Next
        ComboA02.Enabled = False : ComboC09.Enabled = False
        ' The scan box is disabled too, so no lines can be added while browsing.
        TxtIn.Enabled = False : DataGridView1.ReadOnly = True
    End Sub

    ''' <summary>Adding or changing: the header (not the number) and the lines can be typed in.</summary>
    Private Sub UnLocks()
        For Each t As TextBox In {TxtC01, TxtC02, TxtC05, TxtC08, TxtC15, TxtC25, TxtC78, TxtC79}
            t.ReadOnly = False : t.BackColor = UnLockColor
        Next
        ' The location can be chosen only for a new order. ComboA02 is never enabled here, so it
        ' keeps the value set at load or add.
        ComboC09.Enabled = (myDataFlag = 1)
        TxtIn.Enabled = True : DataGridView1.ReadOnly = False
    End Sub

    ''' <summary>Browse buttons when bVal; save and cancel while adding or changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal : Cquest.Visible = bVal
        cmdPrn.Visible = bVal : cmdClose.Visible = bVal : Cbarcode.Visible = bVal : cmdinout.Visible = bVal
        ' The zero button appears only while adding or editing, together with save and cancel.
        cmdUpdate.Visible = Not bVal : cmdCancel.Visible = Not bVal : cmdZero.Visible = Not bVal
    End Sub

End Class
