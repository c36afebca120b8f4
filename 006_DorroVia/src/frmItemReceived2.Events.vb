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
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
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

    ''' <summary>寄送: tells the supplier (txtMail) what arrived on this receipt, through Sendemail.</summary>
    Private Sub btnSMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSMsg.Click
        Dim msg As String = ""
        Dim body As String = fw("進貨單號：") & TxtA01.Text.Trim & vbCrLf & fw("進貨日期：") & TxtC01.Text.Trim & vbCrLf & fw("進貨金額：") & TxtTotal.Text.Trim
        If Sendemail(fw("到貨通知 ") & TxtA01.Text.Trim, body, txtMail.Text.Trim, msg) Then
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

    ''' <summary>The lines' quantity and amount (prosum, allsum) and the amount in TxtTotal.</summary>
    Private Sub LinesTotal()
        prosum = 0 : allsum = 0
        For Each r As DataRow In mydt2.Rows
            prosum += CDBL_X(r(ColC04)) : allsum += CDBL_X(r(ColC07))
        Next
        TxtTotal.Text = FormatRound(allsum, False, False)
    End Sub

    ''' <summary>A single hint about scanning items in, as frmItemReceived shows it.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        My.Forms.frmMain.show_leftmsg(True, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"), "DorroVia Msg")
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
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

End Class
