Partial Public Class frmItemReceived2

    ''' <summary>
    ''' Fills the store and location lists, applies the rights of screen 1026, loads the receipts
    ''' (TBB014) of the last months, or the one asked for, and shows the last in browse mode.
    ''' </summary>
    Private Sub frmItemReceived2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC18, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC18.SelectedValue = PuWarehouse
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            If PriByReceivedID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "A", False, "", "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : Ccopy.Enabled = False
                If PribolEdit = False Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
    End Sub

    Private Sub frmItemReceived2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmItemReceived2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmItemReceived2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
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

    ''' <summary>查詢 finds a receipt through the receipts' lookup screen and shows it; 歷史代入 starts a new one from it.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aWhere, aWhereE, False, "", False)
            If Not frmItemReceivedQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aWhere, aWhereE, "A", ComboC18.SelectedValue & "") Then Exit Sub
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aWhereE, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aWhere(1), aWhere(5)}))
            subShowData(True, sender Is Ccopy)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>Opens the barcode screen on the receipt's items.</summary>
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

    Private Sub LKC02_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim f As New frmSupplier
        f.Owner = Me
        f.ShowDialog()
    End Sub

    ''' <summary>應付狀態: paying the receipt, or looking at its payments, as on the receipts screen.</summary>
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        Dim tag As String = LabelPAY1.Tag & ""
        Dim f As Form
        If InStr_fw(tag, "未") <> 0 AndAlso (InStr_fw(tag, "尚餘") = 0 OrElse MsgBox_fw(fw("是否要進行付款作業?") + vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes) Then
            f = New frmAPToReverseAll
        Else
            f = New frmAPToReverse
        End If
        f.Owner = Me
        f.ShowDialog()
        subShowData(False, False)
    End Sub

    ''' <summary>通知廠商到貨狀況: the mail panel, for a saved receipt with a supplier.</summary>
    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        If TxtC02.Text = "" Then MsgBox_fw(fw("請先輸入進貨廠商"), MsgBoxStyle.OkOnly, "") : Exit Sub
        panMail.Visible = True
        panMail.BringToFront()
    End Sub

    Private Sub btnBC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panMail.Visible = False
    End Sub

    ''' <summary>The cost-spreading option follows the rounding difference (C12), as it follows C14.</summary>
    Private Sub TxtC12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC12.TextChanged
        vis_c30()
    End Sub

    ''' <summary>外加稅額: the tax on the goods amount (C04) at the tax rate PuC20.</summary>
    Private Sub LKC13_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC13.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        TxtC13.Text = FormatRound(RoundS(CDBL_X(TxtC04.Text) * CDBL_X(PuC20), intRound), False, False)
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>Picks the supplier from the supplier list.</summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        Dim aRet() As String = Nothing, aWhere() As String = Nothing
        If frmSupplierQuest.gHelp(LanguageText("1298", ""), " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 ",
                                  New String() {"", fw("代碼"), fw("名稱"), fw("簡稱")}, New Double() {0, 1, 1, 1}, aRet, aWhere, "A", False) Then
            TxtC02.Text = aRet(1) : LKC02.Text = aRet(3)
        End If
    End Sub

    ''' <summary>Enter after a supplier code shows its name, or opens the supplier list when the code is unknown.</summary>
    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC02.KeyPress
        If e.KeyChar <> vbCr OrElse TxtC02.ReadOnly Then Exit Sub
        e.Handled = True
        Dim name As String = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        If name = "" Then TxtC02_DoubleClick(TxtC02, System.EventArgs.Empty) Else LKC02.Text = name
    End Sub

    ''' <summary>Picks the receiving employee (進貨人員).</summary>
    Private Sub TxtC11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC11.DoubleClick
        If TxtC11.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC18, "", "")
        If s.Trim <> "" Then TxtC11.Text = Split(s, "|_|")(0)
    End Sub

    ''' <summary>Clicking an item code shows the item's stock and prices.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex = ColDel AndAlso e.RowIndex < 0 Then MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "") : Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC01 Then Exit Sub
        If Trim(mydt2.Rows(e.RowIndex)("C01") & "") = "" Then Exit Sub
        Dim frm As New prnItemList
        frm.Owner = Me
        frm.gHelp(Trim(mydt2.Rows(e.RowIndex)("C01") & ""), ComboC18.SelectedValue, "0")
    End Sub

    ''' <summary>The cell being typed in is shown in the entry colour.</summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter, DataGridView2.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave, DataGridView2.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>Quantities and prices must be numbers; a wrong entry is refused with a message.</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColC03, ColC04, ColC05, ColC06
                If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then
                    MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "")
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, ColImage, True)
        End If
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the list.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, ColImage, PuImageHight, "C01")
        lblimg.Visible = False
        load_pic_x += 1
    End Sub

    ''' <summary>寄送: tells the supplier (txtMail) what arrived on this receipt, through Sendemail;
    ''' 同時發送給員工 (lblSend) sends it with the receiving employee's mail (TxtC11, TBA007.C32) in Bcc.</summary>
    Private Sub btnSMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSMsg.Click, lblSend.LinkClicked
        Dim msg As String = ""
        Dim staff As String = If(sender Is lblSend, SqlValueP(AdoConn1, "select C32 from TBA007 where A01=?", TxtC11.Text.Trim).Trim, "")
        If sender Is lblSend AndAlso Not CheckEmailTXT(staff) Then MsgBox_fw(fw("員工Email格式錯誤"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim body As String = fw("進貨單號：") & TxtA01.Text.Trim & vbCrLf & fw("進貨日期：") & TxtC01.Text.Trim & vbCrLf & fw("進貨金額：") & TxtTotal.Text.Trim
        If Sendemail(fw("到貨通知 ") & TxtA01.Text.Trim, body, txtMail.Text.Trim, msg, staff) Then
            MsgBox_fw(fw("Email寄送成功"), MsgBoxStyle.OkOnly, "")
            panMail.Visible = False
        Else
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>數量清空: every line's quantity (ColC04) and amount (ColC07) back to 0, then the lines' total, as frmItemReceived.</summary>
    Private Sub cmdZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        If myDataFlag = 0 OrElse mydt2.Rows.Count = 0 Then Exit Sub
        For Each r As DataRow In mydt2.Rows
            r(ColC04) = 0 : r(ColC07) = 0
        Next
        DataGridView1.Refresh()
        LinesTotal()
    End Sub

    ''' <summary>售價折扣: every line's purchase price becomes the item's selling price (TBA011.C09) times the discount typed (in %).</summary>
    Private Sub cmdprocut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprocut.Click
        If myDataFlag = 0 OrElse mydt2.Rows.Count = 0 Then Exit Sub
        Dim s As String = InputBox(fw("請輸入折扣(%)，例: 80"), cmdprocut.Text, "100")
        If s.Trim = "" Then Exit Sub
        If Not IsNumeric_X(s) Then
            MsgBox_fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
            Exit Sub
        End If
        For Each r As DataRow In mydt2.Rows
            If Trim(r(ColC01) & "") = "" Then Continue For
            r(ColC05) = RoundS(CDBL_X(SqlValueP(AdoConn1, "select C09 from TBA011 where A01=?", Trim(r(ColC01) & ""))) * CDbl(s) / 100, intRound)
            r(ColC07) = RoundS(CDBL_X(r(ColC04)) * CDBL_X(r(ColC05)), intRound)
        Next
        LinesTotal()
    End Sub

    ''' <summary>The lines' quantity and amount (prosum, allsum) as the goods (C04), and the receipt's total (本單總計) in TxtTotal.</summary>
    Private Sub LinesTotal()
        prosum = 0 : allsum = 0
        For Each r As DataRow In mydt2.Rows
            prosum += CDBL_X(r(ColC04)) : allsum += CDBL_X(r(ColC07))
        Next
        TxtC04.Text = FormatRound(allsum, False, False)
        TxtTotal.Text = FormatRound(allsum + CDBL_X(TxtC12.Text) + CDBL_X(TxtC13.Text) + CDBL_X(txtC14.Text) + CDBL_X(TxtC25.Text), False, False)
    End Sub

    ''' <summary>A single hint about scanning items in, as frmItemReceived shows it.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        My.Forms.frmMain.show_leftmsg(True, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"), "DorroVia Msg")
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView2.CellValidated
        If e.RowIndex >= 0 Then CType(sender, DataGridView).Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>A changed quantity or price gives the line's amount (C07 = C04 x C05), as in frmItemReceived; the total follows.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case ColC04, ColC05
                If Not IsNumeric(r(ColC04)) Then r(ColC04) = 0
                If Not IsNumeric(r(ColC05)) Then r(ColC05) = 0
                r(ColC07) = RoundS(CDbl(r(ColC04)) * CDbl(r(ColC05)), intRound)
            Case ColC07
                If Not IsNumeric(r(ColC07)) Then r(ColC07) = 0
            Case Else
                Exit Sub
        End Select
        LinesTotal()
    End Sub

    ''' <summary>After each binding the pictures are read again on the first scroll.</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        load_pic_x = 0
        DataGridView1_Scroll(DataGridView1, Nothing)
    End Sub

    ''' <summary>A double click on a line's picture shows it large.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColImage Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(DataGridView1.Rows(e.RowIndex).Cells(ColC01).Value & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>發送設定: the supplier's message and mail settings (frmSMailMsg form "5") for this receipt's supplier.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As New frmSMailMsg
        f.Owner = Me
        f.gHelp(TxtC02.Text.Trim, "5", "廠商通知", True, False, "xls", "", "")
    End Sub

    ''' <summary>The total discount (C14) typed goes into the receipt's total.</summary>
    Private Sub txtC14_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC14.KeyUp
        If myDataFlag <> 0 Then LinesTotal()
    End Sub

    ''' <summary>新增: a new receipt of today on this site, with no lines.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        subShowData(True, True)
        mydt2.Clear()
        TxtC01.Text = Cdays() : TxtC02.Text = "" : LKC02.Text = "" : TxtC09.Text = "" : TxtC11.Text = "" : txtC15.Text = ""
        TxtC12.Text = "0" : TxtC13.Text = "0" : txtC14.Text = "0" : TxtC25.Text = "0"
        ComboA02.SelectedValue = "A" : ComboC18.SelectedValue = PuWarehouse
        LinesTotal()
        UnLocks() : SetButtons2(False)
        TxtC01.Focus()
    End Sub

    ''' <summary>
    ''' 更新: checks the receipt as frmItemReceived does (no payment holds it, the site's books are open on its date, the
    ''' employee is known, the total is not negative), then in one transaction takes its old lines out of stock, writes the
    ''' header (TBB014, a new number when added) and the lines (TBB015), books them into stock and keeps the supplier's prices.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim msg As String = ""
        DataGridView1.EndEdit()
        Try
            If myDataFlag = 2 Then msg = Fun_App.ChackDataDelete_AppItemInOut(Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            If Fun_App10.Trim(msg) <> "" Then Throw New Exception(msg)
            If Not Fun_App10.CheckCloseDate(ComboC18.SelectedValue & "", TxtC01.Text, msg, "") Then Throw New Exception(msg)
            If TxtC11.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA007 where A01=?", TxtC11.Text.Trim) = "" Then Throw New Exception(fw("員工代號不存在!!"))
            LinesTotal()
            If CDBL_X(TxtTotal.Text) < 0 Then Throw New Exception(fw("錯誤!!本單總計，不得負數。"))
            Dim a02 As String = ComboA02.SelectedValue & ""
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                If myDataFlag = 1 Then
                    TxtA01.Text = NumberMY(AdoConn1, "TBB014", "A01", TxtC01.Text, False)
                    SqlExecP(AdoConn1, "insert into TBB014 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30,C31,C32,C33,C34,C35,C36,C37,C38,C39,C40)" &
                              " values (?,?,?,?,'',?,0,'','','',?,'',?,?,?,?,?,0,0,?,?,0,'','Y','',0,0,'','','','',?,'','','',0,0,'','','','',0)",
                              TxtA01.Text, a02, TxtC01.Text, TxtC02.Text, CDBL_X(TxtC04.Text), TxtC09.Text, TxtC11.Text, CDBL_X(TxtC12.Text), CDBL_X(TxtC13.Text), CDBL_X(txtC14.Text),
                              txtC15.Text, ComboC18.SelectedValue & "", Format(TimeOfDay, "HH:mm"), If(CheckBoxC30.Checked, "Y", ""))
                Else
                    If Not Fun_App10.fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, TxtA01.Text, a02, msg) Then Throw New Exception(msg)
                    SqlExecP(AdoConn1, "update TBB014 set C01=?,C02=?,C04=?,C09=?,C11=?,C12=?,C13=?,C14=?,C15=?,C18=?,C22='Y',C30=? where A01=? and A02=?",
                              TxtC01.Text, TxtC02.Text, CDBL_X(TxtC04.Text), TxtC09.Text, TxtC11.Text, CDBL_X(TxtC12.Text), CDBL_X(TxtC13.Text), CDBL_X(txtC14.Text),
                              txtC15.Text, ComboC18.SelectedValue & "", If(CheckBoxC30.Checked, "Y", ""), TxtA01.Text, a02)
                End If
                SqlExecP(AdoConn1, "delete from TBB015 where A01=? and A02=?", TxtA01.Text, a02)
                Dim n As Integer = 0
                For Each r As DataRow In mydt2.Rows
                    If Trim(r(ColC01) & "") = "" OrElse CDBL_X(r(ColC04)) = 0 Then Continue For
                    n += 1
                    SqlExecP(AdoConn1, "insert into TBB015 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                              TxtA01.Text, a02, n, Trim(r(ColC01) & ""), r(ColC02) & "", CDBL_X(r(ColC03)), CDBL_X(r(ColC04)), CDBL_X(r(ColC05)), CDBL_X(r(ColC06)), CDBL_X(r(ColC07)),
                              r(ColC08) & "", CDBL_X(r(ColC09)), CDBL_X(r(ColC10)), CDBL_X(r(Colop1)), CDBL_X(r(ColC12)), r(ColFlag) & "")
                Next
                If n = 0 Then Throw New Exception(fw("錯誤!!無任何明細資料，或進貨數量都為 0，無法存檔!!"))
                If Not Fun_App10.fun_whstock(AdoConn1, "TBB015D", "TBB015", True, 1, TxtA01.Text, a02, msg) Then Throw New Exception(msg)
                If Not ItemInUpdate(Name, ComboC18.SelectedValue & "", TxtA01.Text, a02, TxtC01.Text, TxtC02.Text, msg) Then Throw New Exception(msg)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            If myDataFlag = 1 Then mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, a02}))
            PrileByReceivedOK = True
            myDataFlag = 0
            subShowData(True, False) : Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>刪除: after the checks of an edit and asking, takes the receipt's lines out of stock and removes it (TBB015, TBB014) in one transaction.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count <= 0 Then Exit Sub
        Dim msg As String = "", a01 As String = TxtA01.Text.Trim, a02 As String = ComboA02.SelectedValue & ""
        Try
            msg = Fun_App.ChackDataDelete_AppItemInOut(Name, a01, a02, LabelPAY1.Text)
            If Fun_App10.Trim(msg) <> "" Then Throw New Exception(msg)
            If Not Fun_App10.CheckCloseDate(ComboC18.SelectedValue & "", TxtC01.Text, msg, "") Then Throw New Exception(msg)
            If MsgBox_fw(LanguageText("1219", "") & " " & a01, MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                If Not Fun_App10.fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, a01, a02, msg) Then Throw New Exception(msg)
                SqlExecP(AdoConn1, "delete from TBB015 where A01=? and A02=?", a01, a02)
                SqlExecP(AdoConn1, "delete from TBB014 where A01=? and A02=?", a01, a02)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            mydt1.Rows.Remove(mydt1.Rows.Find(New Object() {a01, a02}))
            myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>採購單進貨: the lines of open purchase orders of this supplier taken into the receipt (frmItemRecPur), as frmItemReceived takes them.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        If myDataFlag = 0 Then Exit Sub
        Dim s1 As String = "", s2 As String = "", sNo As String = "", sDay As String = ""
        Dim objfrm As New frmItemRecPur With {.Owner = Me}
        Dim ok As Boolean = objfrm.gHelp1(mydt2, TxtC02.Text, LKC02.Text, ComboC18.SelectedValue & "", s1, s2, sNo, sDay)
        objfrm.Dispose()
        If Not ok Then Exit Sub
        TxtC02.Text = s1 & "" : LKC02.Text = s2 & ""
        LinesTotal()
    End Sub

    ''' <summary>列印: the receipt on its template (TBB014), as frmItemReceived prints it; without a template its setting opens.</summary>
    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim q1 As String = "", q2 As String = "", noTemplate As Boolean = False, msg As String = "", tpb As Boolean = False, ok As Boolean
        sub_FormLoadMose(True)
        Try
            If pub_套印跑法("TBB014", tpb) Then
                ok = fun_Exceldefprn2_Npoi("TBB014", TxtA01.Text, True, q1, q2, noTemplate, msg)
            ElseIf Not tpb Then
                ok = fun_Exceldefprn2("TBB014", TxtA01.Text, True, q1, q2, noTemplate, msg)
            Else
                ok = fun_Exceldefprn3("TBB014", TxtA01.Text, True, q1, q2, noTemplate, msg)
            End If
            If Not ok Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
        End Try
        If noTemplate Then
            Dim f As New afrmTExcel
            f.gHelp("TBB014")
            f.Dispose()
        End If
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a line at its purchase price (TBA011.C05), or one more
    ''' on its line when repeats are merged (PuC203 A), then the totals.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then Throw New Exception(strG)
            Dim code As String = Trim(dt1.Rows(0)("A01") & "")
            Dim hit() As DataRow = If(PuC203 = "A", mydt2.Select("C01='" & code.Replace("'", "''") & "'"), New DataRow() {})
            If hit.Length > 0 Then
                hit(0)(ColC04) = CDBL_X(hit(0)(ColC04)) + 1
                hit(0)(ColC07) = RoundS(CDBL_X(hit(0)(ColC04)) * CDBL_X(hit(0)(ColC05)), intRound)
            Else
                Dim it As DataRow = SqlTableP(AdoConn1, "select a.C01,a.C05," & Ft_IIF_Isnull("x.C01", "''") & " as Unit from TBA011 a left join TBA105 x on a.C07=x.A01 where a.A01=?", code).Rows(0)
                Dim n As DataRow = mydt2.NewRow
                n(ColDel) = "DL" : n(ColC01) = code : n(ColC01Name) = it("C01") & "" : n(ColUnit) = it("Unit") & "" : n(ColC02) = "" : n(ColC08) = ""
                n(ColC03) = 0 : n(ColC04) = 1 : n(ColC05) = CDBL_X(it("C05")) : n(ColC07) = RoundS(CDBL_X(it("C05")), intRound)
                mydt2.Rows.Add(n)
            End If
            LinesTotal()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>The delete column removes a line after asking, then the totals.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.ColumnIndex <> ColDel OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & r(ColC01Name) & "，[" & Trim(r(ColC01) & "") & "]", MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        mydt2.Rows.RemoveAt(e.RowIndex)
        LinesTotal()
    End Sub

    ''' <summary>The tax (C13) typed goes into the receipt's total.</summary>
    Private Sub TxtC13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC13.TextChanged
        If myDataFlag <> 0 Then LinesTotal()
    End Sub

    ''' <summary>產生費用: the receipt's expense (TBB012, kind I) through frmItemRecToOtherDS, as frmItemReceived makes it.</summary>
    Private Sub ButtonToOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonToOther.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Dim f As New frmItemRecToOtherDS
        If f.gHelp(TxtA01.Text.Trim, ComboA02.SelectedValue & "", TxtC02.Text.Trim, TxtC01.Text, TxtC12.Text, TxtC13.Text, ComboC18.SelectedValue & "", Me) Then subShowData()
    End Sub

    ''' <summary>取消費用: the receipt's expense (TBB012, kind I) deleted after asking.</summary>
    Private Sub ButtonDeLOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeLOther.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        If MsgBox_fw(fw("是否取消費用?"), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim msg As String = ""
        If Fun_App7.fun_DelTBB012(AdoConn1, "I", TxtA01.Text.Trim, ComboA02.SelectedValue & "", msg) Then subShowData() Else MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A changed line of the second grid gives its sum (SamMoney2, into C12) and the receipt's total.</summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        SamMoney2(prosum2)
        LinesTotal()
    End Sub

    ''' <summary>The delete column (G2D) of the second grid removes its line after asking, then the sums.</summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If myDataFlag = 0 OrElse e.ColumnIndex <> Col2Del OrElse e.RowIndex < 0 Then Exit Sub
        If MsgBox_fw(LanguageText("1219", ""), MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        DataGridView2.Rows.RemoveAt(e.RowIndex)
        SamMoney2(prosum2)
        LinesTotal()
    End Sub

    ''' <summary>The second grid's NC02 column (s05 of AH02, the spec) takes no blank value; it need not be above zero.</summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> ColNC02 Then Exit Sub
        If (e.FormattedValue & "").Trim = "" Then
            MsgBox_fw(fw("不可空白"), MsgBoxStyle.OkOnly, "")
            e.Cancel = True
        End If
    End Sub

End Class
