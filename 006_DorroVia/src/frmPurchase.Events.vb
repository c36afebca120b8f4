' Event handlers of the purchase-order screen: headers are in TBB022, keyed by A01 and A02, and
' lines are in TBB023. myDataFlag holds the mode (0 browse, 1 add, 2 edit), and Locks, UnLocks and
' pub_SetButtons2 switch the controls to match. mydt1 holds the loaded orders behind myRS, and
' subShowData redraws the current one with its lines in mydt2, bound to DataGridView1. Grid edits
' go through pub_PurLineChanged and SamMoney. Saving writes the header and lines in one
' transaction, then refills mydt1 and finds the saved order by its key.
Partial Public Class frmPurchase

    ''' <summary>
    ''' Fills the store and location lists, applies the rights of screen 1067, loads the purchase
    ''' orders (TBB022) of the last weeks, or the one asked for, and shows the last in browse mode.
    ''' </summary>
    Private Sub frmPurchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & fw("商品採購")
        ' With pictures shown, each line is as high as the picture.
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ' The buttons follow the rights flags used with EZ_POWER. Print and barcode both
            ' depend on the query right.
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1 : Cbarcode.Enabled = pub_qry1
            objPicBox.Owner = Me
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC09.SelectedValue = PuWarehouse
            ' The Tag decides whether TxtIn is looked up as a barcode (A) or an item code (B).
            ' fun_TSQL_ItemBaCode receives it in TxtIn_KeyPress.
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            ' When the form is opened for a received ID, the list is limited to it, and adding,
            ' querying and copying are off. Editing and deleting stay on only when PribolEdit is
            ' set.
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, myByReceivedIDIn, "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : Ccopy.Enabled = False
                If PribolEdit = False Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", True, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' The two-column key is what lets Rows.Find locate an order after a save or a query.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            ' The last loaded order is shown first.
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            ' The mode is set to browse before subShowData and Locks, which both depend on it.
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            pub_SetButtons2(Me, True, True, False)
        Catch ex As Exception
            ' If loading fails, the form closes instead of staying open half-filled.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        ToolTip2.SetToolTip(ButtonToOther, fw("採購單結案，不再進貨。"))
        ToolTip2.SetToolTip(ButtonDeLOther, fw("取消採購單結案，繼續進貨。"))
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "TxtC02,TxtC08,TxtIn", Windows.Forms.ImeMode.Disable)
    End Sub

    Private Sub frmPurchase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing these here releases the pictures and both tables once the form is gone.
        objPicBox.Dispose() : mydt1.Dispose() : mydt2.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmPurchase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records the size. Later width changes of more than 10 pixels from
        ' it are passed to SubAutoFromX.
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The grid starts 45 pixels below TxtIn and fills the rest of the form, with 15 pixels off
        ' the width and 35 off the bottom. For TxtIn at Y 100 on an 800 × 600 form: top 145, width
        ' 785, height 420.
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            ' Handled stops the grid's own Enter move to the next row.
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            ' Hidden columns are skipped. From the last visible column the cell stays put. For
            ' example, from column 2 with column 3 hidden, the cursor goes to column 4.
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
        ' Message 1221 is shown when already at the first order. The next two handlers use 1220 at
        ' the last.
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
    ''' <summary>Changing is refused once goods are received, paid or the order is closed.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' ChackDataDelete returns an empty string when the order may still be changed, and
        ' otherwise the reason to show.
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        ' The mode must be set before UnLocks, which reads it to keep the location fixed when
        ' editing.
        myDataFlag = 2
        UnLocks()
        pub_SetButtons2(Me, False, False, False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        ClearPicbox()
        ' Cancel discards unsaved changes by redrawing the current order and reloading its lines
        ' from the database.
        subShowData(True, False)
        Locks()
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>
    ''' Saves the header (TBB022, not yet mailed to the supplier) and its lines (TBB023) in one
    ''' transaction, keeps the order's pictures, then reloads the list and shows the saved order.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            DataGridView1.EndEdit()
            ' When editing, the change rule is checked again at save time. Every check appends its
            ' message to strErr, and all of them are raised together as one error that the outer
            ' Catch shows.
            Dim strErr As String = IIf(myDataFlag = 2, ChackDataDelete(), "")
            strErr &= ChackFun.ChackDay(TxtC01.Text, fw("日期"), True)
            strErr &= ChackFun.ChackData(TxtC02.Text, fw("廠商"), 14, True)
            strErr &= ChackFun.ChackData(ComboC09.SelectedValue & "", fw("據點"), 5, True)
            strErr &= ChackFun.ChackData(TxtC08.Text, fw("採購人員"), 12, False)
            strErr &= ChackFun.ChackData(TxtC05.Text, fw("備註"), 255, False)
            strErr &= ChackFun.ChackDay(TxtC21.Text, fw("預計到貨日"), False)
            ' A supplier code is accepted only if TBA006 holds it.
            If TxtC02.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA006 where A01=?", TxtC02.Text.Trim) = "" Then strErr &= fw("錯誤!!廠商代碼不存在!!") & strNewLine
            ' A line whose C01 is empty or null does not count, so at least one line must carry an
            ' item code.
            If mydt2.Select("C01<>''").Length = 0 Then strErr &= fw("請輸入採購商品")
            If strErr <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If
            ' The totals are recomputed just before saving, so TxtC07 and TxtC14 are current.
            SamMoney(prosum, allsum)
            ' This call is paired with the one in Finally, so it is undone even when an error is
            ' raised.
            sub_FormLoadMose(True)
            Dim a02 As String = ComboA02.SelectedValue & ""
            With AdoConn1.objCmd
                ' If a write fails, the inner Catch rolls back and raises again to the outer
                ' Catch. The order is then neither partly inserted nor partly updated.
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    If myDataFlag = 1 Then
                        ' A number is taken only when adding, derived from the order date. C06 is
                        ' written empty, so a new order starts open, and C18 and C19 both get the
                        ' current time.
                        TxtA01.Text = NumberMY(AdoConn1, "TBB022", "A01", TxtC01.Text)
                        SqlExecP(AdoConn1, "insert into TBB022 (A01,A02,C01,C02,C05,C06,C07,C08,C09,C12,C14,C15,C18,C19,C21,C30,C31) values (?,?,?,?,?,'',?,?,?,'Y',?,?,?,?,?,?,?)",
                                 TxtA01.Text, a02, TxtC01.Text, TxtC02.Text.Trim, TxtC05.Text, CDBL_X(TxtC07.Text), TxtC08.Text.Trim, ComboC09.SelectedValue & "",
                                 CDBL_X(TxtC14.Text), CDBL_X(TxtC15.Text), dayHms(), dayHms(), TxtC21.Text.Trim, TxtC30.Text, TxtC31.Text)
                    Else
                        ' The update leaves the key, C06, C12 and C18 unchanged, so the closed
                        ' state and creation time are kept. Only C19 gets the current time.
                        SqlExecP(AdoConn1, "update TBB022 set C01=?,C02=?,C05=?,C07=?,C08=?,C09=?,C14=?,C15=?,C19=?,C21=?,C30=?,C31=? where A01=? and A02=?",
                                 TxtC01.Text, TxtC02.Text.Trim, TxtC05.Text, CDBL_X(TxtC07.Text), TxtC08.Text.Trim, ComboC09.SelectedValue & "", CDBL_X(TxtC14.Text), CDBL_X(TxtC15.Text),
                                 dayHms(), TxtC21.Text.Trim, TxtC30.Text, TxtC31.Text, TxtA01.Text, a02)
                    End If
                    ' A copy is used so that adding C07 does not change the table bound to the
                    ' grid. Each line's Flag is stored as TBB023 C07, the same column the status
                    ' button updates in browse mode.
                    Dim lines As DataTable = mydt2.Copy
                    lines.Columns.Add("C07", GetType(String))
                    For Each r As DataRow In lines.Rows
                        r("C07") = r("Flag") & ""
                    Next
                    ' The lines are written under the order's A01 and A02 inside the same
                    ' transaction as the header.
                    pub_DtillWrite(AdoConn1, "TBB023", TxtA01.Text, a02, lines, "C01")
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            ' Pictures are saved only after the commit, outside the transaction.
            SavePicBox()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            ' Clearing first means orders deleted elsewhere do not stay in the list after the
            ' refill.
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' The saved order is found by its key again, since its position in the refilled list
            ' may differ.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, a02}))
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            pub_SetButtons2(Me, True, True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Deletes the shown order and its lines unless goods are received, paid or it is closed.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
            ' The delete variant of the check is used, and a refusal is raised as an error for the
            ' Catch to show.
            Dim msg As String = ChackDataDelete(True)
            If msg <> "" Then
                Err.Description = msg
                Err.Raise(1)
            End If
            If MsgBox_fw(LanguageText("1219", "") & " " & TxtA01.Text, MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    ' Lines are removed before their header, both in one transaction.
                    SqlExecP(AdoConn1, "delete from TBB023 where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    SqlExecP(AdoConn1, "delete from TBB022 where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Description = ex.Message
                    Err.Raise(1)
                End Try
            End With
            ' The order is taken out of the list without a reload, and subShowData shows whichever
            ' order the binding moves to.
            myRS.RemoveCurrent()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>查詢 finds an order through the lookup screen and shows it; 歷史代入 makes a new order from it.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        ' These arrays are filled ByRef by fun_FormSQL and by the lookup dialog.
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aRet() As String = Nothing, aWhere() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aRet, aWhere, False, "", False)
            If Not frmPurchaseQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aRet, aWhere, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "") Then Exit Sub
            ' aWhere is padded to 11 entries of "" so that fun_FormSQL_QuestToForm can read
            ' indexes 0 to 10. ReDim Preserve also creates the array when the lookup left it
            ' Nothing.
            ReDim Preserve aWhere(10)
            For i As Integer = 0 To 10
                If aWhere(i) Is Nothing Then aWhere(i) = ""
            Next
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm("frmPurchase", aWhere, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' aRet(1) is the first column of the picked row, the order number, matched with the
            ' current A02.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), ComboA02.SelectedValue}))
            ' For 歷史代入, subShowData is told to copy. It replaces the number with 自動編號 and sets add
            ' mode, and the next line dates the copy today and opens it for input, so saving
            ' inserts a new order with the old lines.
            subShowData(True, sender Is Ccopy)
            If myDataFlag = 1 Then TxtC01.Text = Cdays() : UnLocks() : pub_SetButtons2(Me, False, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>不再進貨: closes the order (C06 = Y) so no more goods are received against it.</summary>
    Private Sub ButtonToOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonToOther.Click
        ' This works only in browse mode with an order shown. The database is written at once, and
        ' myRS and TxtC06 are set to match without a reload.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        If MsgBox_fw(fw("採購單結案，不再進貨?"), MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        SqlExecP(AdoConn1, "update TBB022 set C06='Y' where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
        myRS.Current("C06") = "Y" : TxtC06.Text = "Y"
    End Sub

    ''' <summary>繼續進貨: opens a closed order again.</summary>
    Private Sub ButtonDeLOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeLOther.Click
        ' Only an order whose C06 is Y can be reopened, and no confirmation is asked.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" OrElse TxtC06.Text.Trim <> "Y" Then Exit Sub
        SqlExecP(AdoConn1, "update TBB022 set C06='' where A01=? and A02=?", TxtA01.Text, ComboA02.SelectedValue & "")
        myRS.Current("C06") = "" : TxtC06.Text = ""
    End Sub

    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        ' The button calls subSendMail, and only when an order is shown.
        If TxtA01.Text.Trim <> "" Then subSendMail()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("8-01-2", "", "")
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
        frm.TextBoxIN.Text = TxtA01.Text
        frm.ShowDialog()
    End Sub

    ''' <summary>Switches the scan box between item barcode (Tag A) and item code (Tag B).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' The date picker opens only while the date can be typed in.
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>A click in a code box selects its text, so a new code replaces it.</summary>
    Private Sub TxtCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.Click, TxtC08.Click
        If Not CType(sender, TextBox).ReadOnly Then CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>Picks the supplier from the supplier list.</summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        Dim aRet() As String = Nothing, aWhere() As String = Nothing
        Dim helpSql As String = " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 "
        ' The three selected columns arrive in aRet(1) to aRet(3). The code is aRet(1), and
        ' aRet(3) is TBA006 C02, the same field the Enter lookup shows.
        If frmSupplierQuest.gHelp(LanguageText("1298", ""), helpSql, New String() {"", fw("代碼"), fw("名稱"), fw("簡稱")}, New Double() {0, 1, 1, 1}, aRet, aWhere, "A", False) Then
            TxtC02.Text = aRet(1) : LKC02.Text = aRet(3)
        End If
    End Sub

    ''' <summary>Enter after a supplier code shows its name, or opens the supplier list when the code is unknown.</summary>
    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC02.KeyPress
        If e.KeyChar <> vbCr OrElse TxtC02.ReadOnly Then Exit Sub
        ' Handling the Enter key keeps it from reaching the text box.
        e.Handled = True
        Dim name As String = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        If name = "" Then TxtC02_DoubleClick(TxtC02, System.EventArgs.Empty) Else LKC02.Text = name
    End Sub

    ''' <summary>Picks the buyer from the employee list.</summary>
    Private Sub TxtC08_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC08.DoubleClick
        If TxtC08.ReadOnly Then Exit Sub
        ' GetHelp returns "code|_|name", or an empty string when nothing is picked. ComboC09 is
        ' passed so the list follows the chosen location.
        Dim strGetValue As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09, "", "")
        If strGetValue.Trim <> "" Then
            Dim a() As String = Split(strGetValue, "|_|")
            TxtC08.Text = a(0) : LabC08.Text = a(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter after a scanned barcode or typed code adds the item as a line, or one more of it when the
    ''' same item merges (PuC203 = A).
    ''' </summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Scanning adds lines only in add or edit mode, and only on Enter with text present.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            Dim code As String = dt1.Rows(0)("A01") & ""
            ' Single quotes are doubled for the filter expression, so code A'1 becomes C01='A''1'.
            Dim found() As DataRow = mydt2.Select("C01='" & code.Replace("'", "''") & "'")
            If PuC203 = "A" AndAlso found.Length > 0 Then
                ' The existing line gets 1 more in the purchase-unit quantity column when PuC756
                ' is A, and otherwise in C03. Setting the cell raises CellValueChanged, so the
                ' line is recalculated.
                DataGridView1.Rows(mydt2.Rows.IndexOf(found(0))).Cells(IIf(PuC756 = "A", ColPurQty, ColC03)).Value += 1
            ElseIf Not pub_PurLineAdd(mydt2, code, ComboC09.SelectedValue & "", 1, 0) Then
                Err.Description = fw("商品資料不存在:") & code
                Err.Raise(1)
            End If
            SubUnitPurToUnit()
            SamMoney(prosum, allsum)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The box is cleared and focused even after an error, ready for the next scan.
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>Clicking an item code shows the item's stock and prices; the header of the delete column explains adding lines.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A click on the delete column's header only shows a hint.
        If e.ColumnIndex = ColDel AndAlso e.RowIndex < 0 Then MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "") : Exit Sub
        ' Header clicks and the new-row placeholder have no line in mydt2.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        If e.ColumnIndex = ColC01 AndAlso Trim(mydt2.Rows(e.RowIndex)("C01") & "") <> "" Then
            Dim frm As New prnItemList
            frm.Owner = Me
            frm.gHelp(Trim(mydt2.Rows(e.RowIndex)("C01") & ""), ComboC09.SelectedValue, "0")
        End If
    End Sub

    ''' <summary>The delete button of a line removes it after asking; the status button sets the line's status.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case ColDel
                ' Lines are removed only while editing. The row leaves mydt2 at once and
                ' disappears from TBB023 when the save rewrites the lines.
                If myDataFlag = 0 OrElse Trim(r("C01") & "") = "" Then Exit Sub
                If MsgBox_fw(LanguageText("1219", "") & strNewLine & r("C01Name") & "，[" & Trim(r("C01") & "") & "]", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                    mydt2.Rows.Remove(r)
                    SamMoney(prosum, allsum)
                End If
            Case ColFlag
                If Trim(r("C01") & "") = "" Then Exit Sub
                Dim gfilter As String = r("Flag") & ""
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                ' gfilter is passed in and returned ByRef, and holds the chosen status.
                If frm.gHelp(r("C01"), r("C01Name"), "0", gfilter) Then
                    r("Flag") = gfilter
                    ' In browse mode the status is written straight to the stored line, found by
                    ' its number A03. While editing it is written on save through C07.
                    If myDataFlag = 0 Then SqlExecP(AdoConn1, "update TBB023 set C07=? where A01=? and A02=? and A03=?", gfilter, TxtA01.Text, ComboA02.SelectedValue & "", CDBL_X(r("A03")))
                End If
        End Select
    End Sub

    ''' <summary>Double-clicking an item name opens the item picker; the picked items become lines.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> ColC01Name Then Exit Sub
        Dim aItems() As String = Nothing, outCode As String = ""
        ' Each picked code becomes a line of quantity 1 and price 0. A code that pub_PurLineAdd
        ' rejects is passed over without a message.
        If frmItemSelectAll.gHelp(aItems, "1", "2", ComboA02.SelectedValue, outCode, ComboC09.SelectedValue, False, "", Me, Nothing, False, "", False) Then
            For Each code As String In aItems
                If Trim(code & "") <> "" Then pub_PurLineAdd(mydt2, code, ComboC09.SelectedValue & "", 1, 0)
            Next
            ' The supplier returned by the picker is used only when none is filled in yet.
            If outCode <> "" AndAlso TxtC02.Text.Trim = "" Then TxtC02.Text = outCode : LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", outCode)
            SubUnitPurToUnit()
            SamMoney(prosum, allsum)
        End If
    End Sub

    ''' <summary>The cell being typed in is shown in the entry colour.</summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' Only while adding or editing is the current cell coloured, while the colour is cleared
        ' on leave in every mode.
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
                ' An empty cell is allowed. Cancel keeps the cursor in the cell until a number is
                ' entered.
                If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then
                    MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "")
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>After a cell is accepted the totals are summed again.</summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>
    ''' A changed quantity or price gives the line its amount again; packs and loose units give the
    ''' quantity in stock units, and the quantity gives packs and loose units.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Select Case e.ColumnIndex
            ' The flag tells pub_PurLineChanged which side changed: quantity and price, or the
            ' pack and loose-unit entries.
            Case ColC03, ColC04 : pub_PurLineChanged(mydt2.Rows(e.RowIndex), True)
            Case ColPurQty, ColPurQtyMod : pub_PurLineChanged(mydt2.Rows(e.RowIndex), False)
            Case Else : Exit Sub
        End Select
        SamMoney(prosum, allsum)
    End Sub

    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        ' A grid at Y 55 is in its enlarged state. The first branch puts it back below TxtIn, and
        ' the second enlarges it with the big picture height.
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, ColImage, True)
        End If
    End Sub

    ''' <summary>Shows the status column as buttons, the column sums in the header and the row heights.</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' load_pic_x is reset on each rebinding, so pictures are read again on the next scroll.
        dg_type_to_btn(DataGridView1, "Flag", True)
        load_pic_x = 0
        If DataGridView1.RowCount <> 0 Then
            getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
            reGVHight(DataGridView1, PuBigImageHight, 55, 3)
        End If
    End Sub

    ''' <summary>A value that doesn't fit its column is refused with a message instead of the grid's own error box.</summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Turning off ThrowException suppresses the grid's default error dialog, so only this
        ' message appears.
        e.ThrowException = False
        MsgBox_fw(fw("資料格式錯誤") & strNewLine & DataGridView1.Columns(e.ColumnIndex).HeaderText, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the list.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' Pictures are read only when enabled, and only on the first scroll after each binding.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, ColImage, 0, "C01")
        lblimg.Visible = False
        load_pic_x += 1
    End Sub

    ''' <summary>Sums the line amounts; the order total (TxtC07) is that sum plus the tax when tax is charged.</summary>
    Private Sub SamMoney(ByRef prosum As Double, ByRef allsum As Double)
        ' prosum and allsum are passed ByRef, so the caller's variables hold the new sums after
        ' the call.
        pub_PurTotal(mydt2, TxtC14, TxtC07, prosum, allsum)
    End Sub

    ''' <summary>Browse mode: the header can't be typed in; the lines are read only.</summary>
    Private Sub Locks()
        pub_LockInputs(Me, True)
        TxtIn.Enabled = False : DataGridView1.ReadOnly = True
        ' The close and reopen buttons work only in browse mode, so C06 cannot change while an
        ' order is being edited.
        ButtonToOther.Enabled = True : ButtonDeLOther.Enabled = True
    End Sub

    ''' <summary>Adding or changing: the header (not the number, nor the location of a saved order) and the lines can be typed in.</summary>
    Private Sub UnLocks()
        pub_LockInputs(Me, False)
        TxtA01.ReadOnly = True : TxtA01.BackColor = LockColor
        ' The location can be chosen only for a new order, so myDataFlag must be set before this
        ' runs.
        ComboA02.Enabled = False : ComboC09.Enabled = (myDataFlag = 1)
        ' The total is computed and the closed flag changes only through its buttons, so neither
        ' can be typed.
        TxtC07.ReadOnly = True : TxtC06.ReadOnly = True
        TxtIn.Enabled = True : DataGridView1.ReadOnly = False
        ButtonToOther.Enabled = False : ButtonDeLOther.Enabled = False
    End Sub

End Class
