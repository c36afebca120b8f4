' Event handlers of the purchase-return screen, working through shared form state: myRS binds
' mydt1 (headers from TBB016), mydt2 holds the shown return's lines, and myDataFlag separates
' browsing (0), adding (1) and editing (2). Navigation, lookup, cancel, save and delete end in
' subShowData, which redraws the header and calls ShowGrid for the lines. Line changes go through
' AddItem and the grid events into SamMoney, which keeps prosum and allsum current. cmdUpdate and
' cmdDelete write TBB016, TBB017 and TBB017GS and move stock through StockPost, all inside one
' transaction on AdoConn1's command.
Imports EZTSlogic
Partial Public Class frmItemReturn

    ''' <summary>進貨退回 (TBB016, lines TBB017 and their lots TBB017GS): lists, rights of screen 1027, the returns of the last days
    ''' or the one gHelp asks for, the last shown.</summary>
    Private Sub frmItemReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ' The four flags filled by EZ_POWER enable add, edit and delete; printing follows the
            ' query right.
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ' ComboA02 starts at "A", as in cmdAdd; its value selects the lines in ShowGrid and is
            ' written into every header and line row on save.
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC13, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC13.SelectedValue = PuWarehouse
            ' The Tag carries the scan mode, "A" for barcode and "B" for item code;
            ' CheckBox2_CheckedChanged flips it, and TxtIn_KeyPress passes it to
            ' fun_TSQL_ItemBaCode.
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            ' A number passed through gHelp replaces PA01 in the load query. The same test then
            ' turns off add and lookup so the screen stays on that return, and bolEdit False also
            ' turns off edit and delete.
            mycnStr = fun_FormSQL_formLoad(Me, If(PriByReturnID.Trim <> "", PriByReturnID, PA01), "A", False, "", "", False, "")
            If PriByReturnID.Trim <> "" Then
                cmdAdd.Enabled = False : Cquest.Enabled = False
                If Not PribolEdit Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            End If
            ' The rows are filled in query order, and MoveLast makes the last one current. With no
            ' rows Count is 0, and subShowData shows an empty form.
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            ' Browse mode is set before showing, so ShowGrid adds no blank typing row.
            myDataFlag = 0
            subShowData()
            pub_LockInputs(Me, True)
            pub_SetButtons2(Me, True, True, False)
        Catch ex As Exception
            ' Any failure while loading shows the error and closes the screen.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
        Timer1.Enabled = True
    End Sub

    ''' <summary>Shows the current return: header, supplier's and staff's names, the total with tax, whether its income is made, its lines.</summary>
    Private Sub subShowData()
        ' row is Nothing when no return is loaded; pub_ShowRecord then gets Nothing and the
        ' warehouse falls back to PuWarehouse.
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        If row Is Nothing Then ComboC13.SelectedValue = PuWarehouse
        ' Supplier and staff names are read again each time from the codes in the boxes, so they
        ' follow TBA006 and TBA007 as they are now.
        LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        Label5.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", TxtC10.Text.Trim)
        ' Total is amount plus tax: C03 1000 and C14 50 show 1050.
        TxtTotal.Text = FormatRound(CDBL_X(TxtC03.Text) + CDBL_X(TxtC14.Text), False, False)
        LabEditEND.Text = If(row Is Nothing, "", fw("最後修改") & " " & Trim(row("C17") & ""))
        ' The income is the TBB012 row with C10 'R' whose C11 is this return's number. A blank
        ' number, as in a new return, skips the query and counts as no income. The result decides
        ' which income button is enabled and which voucher fun_get傳票號碼 links.
        Dim incomeNo As String = If(TxtA01.Text.Trim = "", "", SqlValueP(AdoConn1, "select A01 from TBB012 where C10='R' and C11=?", TxtA01.Text.Trim).Trim)
        Dim income As Boolean = incomeNo <> ""
        fun_get傳票號碼(AdoConn1, AdoConn1.puACC_InCode_其他收入支出, incomeNo, Linksummons)
        ' Exactly one of the two income buttons is enabled: create when there is no income, cancel
        ' when there is one.
        ButtonToOther.Enabled = Not income : ButtonDeLOther.Enabled = income
        ShowGrid()
    End Sub

    ''' <summary>The return's lines with item name, unit and lot; an empty line to type into while editing.</summary>
    Private Sub ShowGrid()
        ' G1D fills the delete-button column with 'DL' and the two '...' columns feed the lot
        ' buttons. Lots join on A01 and A03, and cmdUpdate writes one TBB017GS row per line under
        ' the same A03, so each line meets its own lot.
        Dim s As String = "select 'DL' as G1D," & MLogin.Ft_ImageCol & " as G1Image,a.C01,b.C01 as C01Name,a.C02,a.C03," &
            MLogin.Ft_IIF_Isnull("k.C01", "''") & " as Unit,a.C04,a.C05,a.C06,rtrim(" & MLogin.Ft_IIF_Isnull("g.C03", "''") & ") as 批號,rtrim(" &
            MLogin.Ft_IIF_Isnull("g.C04", "''") & ") as 有效日,rtrim(" & MLogin.Ft_IIF_Isnull("g.C05", "''") & ") as GS3,rtrim(" &
            MLogin.Ft_IIF_Isnull("g.C06", "''") & ") as GS4,'...' as 批號2,'...' as 有效日2" &
            " from (((TBB017 a left join TBA011 b on a.C01=b.A01) left join TBA105 k on b.C07=k.A01)" &
            " left join TBB017GS g on a.A01=g.A01 and a.A03=g.A03) where a.A01=? and a.A02=? order by a.A03"
        ' In add mode TxtA01 holds the 自動編號 text, so no lines match. While adding or editing, one
        ' empty row is appended for typing, scanning and AddItem.
        mydt2 = SqlTableP(AdoConn1, s, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        If myDataFlag <> 0 Then mydt2.Rows.Add(mydt2.NewRow())
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
        ' The reset lets the next scroll load pictures for the newly read lines.
        load_pic_x = 0
    End Sub

    ''' <summary>Line amount C06 = quantity C03 × price C04 × discount C05 %; their sum is the amount (C03), plus tax the total.</summary>
    Private Sub SamMoney()
        prosum = 0
        For Each r As DataRow In mydt2.Rows
            ' RowState is tested first because reading a deleted row's current values throws. Rows
            ' without an item code, such as the blank typing row, add nothing.
            If r.RowState = DataRowState.Deleted OrElse Trim(r("C01") & "") = "" Then Continue For
            ' Quantity 3, price 200 and discount 90 give 3 × 200 × 90 / 100 = 540, rounded to
            ' intRound places.
            r("C06") = RoundS(CDBL_X(r("C03")) * CDBL_X(r("C04")) * CDBL_X(r("C05")) / 100, intRound)
            prosum += CDBL_X(r("C06"))
        Next
        ' prosum and allsum are form fields that cmdUpdate writes into TBB016 C03 and C11, so they
        ' must be recomputed before a save.
        allsum = prosum + CDBL_X(TxtC14.Text)
        TxtC03.Text = FormatRound(prosum, False, False) : TxtTotal.Text = FormatRound(allsum, False, False)
    End Sub

    ''' <summary>Puts item code into the empty line (or a new one): name, unit, the supplier's last price (TBA006Item) or its cost, quantity qty.</summary>
    Private Sub AddItem(ByVal code As String, ByVal qty As Double)
        Dim it As DataTable = SqlTableP(AdoConn1, "select a.A01,a.C01,a.C34," & MLogin.Ft_IIF_Isnull("k.C01", "''") & " as Unit from TBA011 a left join TBA105 k on a.C07=k.A01 where a.A01=?", code)
        ' An unknown code only shows a message; the lines stay as they were.
        If it.Rows.Count = 0 Then MsgBox_fw(fw("查無此商品") & ":" & code, MsgBoxStyle.OkOnly, "") : Exit Sub
        ' An empty result falls back to the item's cost C34, while a stored price of 0 is used as
        ' 0.
        Dim price As String = SqlValueP(AdoConn1, "select C01 from TBA006Item where A01=? and A02=?", TxtC02.Text.Trim, code)
        Dim r As DataRow = mydt2.Select("C01 is null or C01=''").FirstOrDefault
        If r Is Nothing Then r = mydt2.NewRow() : mydt2.Rows.Add(r)
        r("C01") = Trim(it.Rows(0)("A01") & "") : r("C01Name") = it.Rows(0)("C01") : r("Unit") = it.Rows(0)("Unit")
        ' Discount 100 means full price in SamMoney.
        r("C03") = qty : r("C04") = If(price = "", CDBL_X(it.Rows(0)("C34")), CDBL_X(price)) : r("C05") = 100
        mydt2.Rows.Add(mydt2.NewRow())
        SamMoney()
    End Sub

    Private Sub frmItemReturn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmItemReturn_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimizing is ignored. The first resize only records the size; afterwards only a width
        ' change of more than 10 pixels rescales the controls.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The grid starts 45 pixels below the scan box's top and leaves 35 at the bottom. With
        ' TxtIn at Y 100 and a form 600 high, it sits at 145 and is 600 − 180 = 420 high.
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmItemReturn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Handling the key stops the grid's own Enter, which would move down a row.
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            ' Hidden columns are skipped. From the last visible column, c runs past ColumnCount
            ' and the current cell stays where it is.
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    ''' <summary>F2 goes to the scan box while editing; Esc leaves the screen in browse mode.</summary>
    Private Sub frmItemReturn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F2 works only while adding or editing. Esc closes only while browsing, so it does not
        ' drop an unsaved return.
        If e.KeyCode = Keys.F2 AndAlso myDataFlag <> 0 Then TxtIn.Focus()
        If e.KeyCode = Keys.Escape AndAlso myDataFlag = 0 Then Me.Close()
    End Sub

    ''' <summary>The scanning hint is shown once, after the screen has opened.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        My.Forms.frmMain.show_leftmsg(True, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"), "DorroVia Msg")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>The four moves through the returns loaded.</summary>
    Private Sub cmdMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click, cmdPrevious.Click, cmdNext.Click, cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        Dim back As Boolean = (sender Is cmdFirst OrElse sender Is cmdPrevious)
        ' At the first row, First and Previous only show a message; at the last row, Next and Last
        ' do the same.
        If (back AndAlso myRS.Position = 0) OrElse (Not back AndAlso myRS.Position = myRS.Count - 1) Then
            MsgBox_fw(LanguageText(If(back, "1221", "1220"), ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        If sender Is cmdFirst Then myRS.MoveFirst() Else If sender Is cmdPrevious Then myRS.MovePrevious() Else If sender Is cmdNext Then myRS.MoveNext() Else myRS.MoveLast()
        subShowData()
    End Sub

    ''' <summary>查詢: a return found through the returns' lookup screen.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        ' fun_FormSQL fills these arrays, and the lookup screen returns its filters in aWhere and
        ' aWhereE.
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aWhere, aWhereE, False, "", False)
            If Not frmItemReturnQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aWhere, aWhereE, ComboA02.SelectedValue & "", ComboC13.SelectedValue & "") Then Exit Sub
            mydt1.Clear()
            ' The headers are reloaded from the filters in aWhereE, which replace the earlier
            ' list.
            AdoConn1.objCmd.CommandText = fun_FormSQL_QuestToForm(Me.Name, aWhereE, False, "", "")
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            ' The picked number from aWhere(1) is found in the filter with its quotes doubled. If
            ' no row matches, IndexOf(Nothing) gives −1 and Max keeps position 0.
            myRS.Position = Math.Max(0, mydt1.Rows.IndexOf(mydt1.Select("A01='" & Replace(aWhere(1) & "", "'", "''") & "'").FirstOrDefault))
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>Switches the scan box between item barcode (Tag A) and item code (Tag B).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Each change flips both the Tag and the caption, so the mode follows the box whatever
        ' Pub_use_barcode set at load.
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub LKC02_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim f As New frmSupplier With {.Owner = Me}
        f.ShowDialog()
    End Sub

    ''' <summary>收款狀態: settling the return with the supplier, or looking at its settlements, as on the receipts screen.</summary>
    Private Sub LabelPAY_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked, LabelPAY2.LinkClicked
        Dim tag As String = CType(sender, Control).Tag & ""
        Dim f As Form
        ' A tag with 未 and no 尚餘 goes straight to frmAPToReverseAll. With both, the user chooses:
        ' Yes opens frmAPToReverseAll and No opens frmAPToReverse. A tag without 未 opens
        ' frmAPToReverse.
        If InStr_fw(tag, "未") <> 0 AndAlso (InStr_fw(tag, "尚餘") = 0 OrElse MsgBox_fw(fw("是否要進行付款作業?") + vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes) Then
            f = New frmAPToReverseAll
        Else
            f = New frmAPToReverse
        End If
        f.Owner = Me
        f.ShowDialog()
        ' The return is shown again after the settlement screen closes.
        subShowData()
    End Sub

    ''' <summary>產生退回收入: the income of the return (TBB012, kind R) through the income screen.</summary>
    Private Sub ButtonToOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonToOther.Click
        ' Only a saved return, while browsing, can get its income, so unsaved edits are never
        ' settled.
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Dim f As New frmItemRecToOtherDS
        ' On True the return is shown again, which swaps the two income buttons and refreshes the
        ' voucher link.
        If f.gHelp(TxtA01.Text.Trim, ComboA02.SelectedValue & "", TxtC02.Text.Trim, TxtC01.Text, TxtC03.Text, TxtC14.Text, ComboC13.SelectedValue & "", Me) Then subShowData()
    End Sub

    ''' <summary>取消退回收入: the return's income (TBB012, kind R) deleted after asking.</summary>
    Private Sub ButtonDeLOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeLOther.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        If MsgBox_fw(fw("是否取消退回收入?"), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim msg As String = ""
        ' If the delete fails, fun_DelTBB012's message is shown and the screen is not refreshed.
        If Fun_App7.fun_DelTBB012(AdoConn1, "R", TxtA01.Text.Trim, ComboA02.SelectedValue & "", msg) Then subShowData() Else MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' The date picker opens only while the box can be edited.
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>Picks the supplier: one click when puC9001 is "A", else a double click.</summary>
    Private Sub TxtC02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.Click, TxtC02.DoubleClick
        ' The right side is True for a single click and for non-mouse events, and False for a
        ' double click (Clicks 2). With puC9001 "A" only the single click goes on; otherwise only
        ' the double click does.
        If TxtC02.ReadOnly OrElse (puC9001 = "A") <> (Not TypeOf e Is MouseEventArgs OrElse CType(e, MouseEventArgs).Clicks = 1) Then Exit Sub
        PickSupplier()
    End Sub

    Private Sub PickSupplier()
        Dim aRet() As String = Nothing, aWhere() As String = Nothing
        If frmSupplierQuest.gHelp(LanguageText("1298", ""), " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 ",
                                  New String() {"", fw("代碼"), fw("名稱"), fw("簡稱")}, New Double() {0, 1, 1, 1}, aRet, aWhere, "A", False) Then
            ' The aRet indexes follow the four header slots: 1 is the code and 3 the short name.
            ' The list holds only suppliers with C19 'A'.
            TxtC02.Text = aRet(1) : LKC02.Text = aRet(3)
        End If
    End Sub

    ''' <summary>Enter after a supplier code shows its name, or opens the supplier list when the code is unknown.</summary>
    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC02.KeyPress
        If e.KeyChar <> vbCr OrElse TxtC02.ReadOnly Then Exit Sub
        e.Handled = True
        Dim name As String = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        ' An unknown code opens the supplier list instead of leaving a bare code.
        If name = "" Then PickSupplier() Else LKC02.Text = name
    End Sub

    ''' <summary>退貨人員: picked from the staff of the site (Label5 shows the name), one click or a double click as the supplier box.</summary>
    Private Sub TxtC10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC10.Click, TxtC10.DoubleClick
        If TxtC10.ReadOnly OrElse (puC9001 = "A") <> (Not TypeOf e Is MouseEventArgs OrElse CType(e, MouseEventArgs).Clicks = 1) Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC13, "", "")
        ' GetHelp joins the picked fields with "|_|", and the first is the staff code. A blank
        ' result means nothing was picked.
        If s.Trim <> "" Then TxtC10.Text = Split(s, "|_|")(0) : Label5.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", TxtC10.Text.Trim)
    End Sub

    ''' <summary>A scanned barcode or typed item code adds the item with quantity 1.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Only Enter with text while adding or editing counts. The Finally block clears the box
        ' and refocuses it even after an error, so the next scan starts clean.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            ' A failed lookup raises with strG as the message. On success the item code is taken
            ' from the first row found.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then Err.Description = strG : Err.Raise(1)
            AddItem(dt1.Rows(0)("A01") & "", 1)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = "" : TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>DL deletes the line; the item button picks an item for it.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        If e.ColumnIndex = ColDL Then
            ' RemoveAt takes the row out of the table entirely rather than marking it deleted.
            ' Removing the last row brings back a blank one, so there is always a row to type
            ' into.
            mydt2.Rows.RemoveAt(e.RowIndex)
            If mydt2.Rows.Count = 0 Then mydt2.Rows.Add(mydt2.NewRow())
            SamMoney()
        ElseIf e.ColumnIndex = ColC01 Then
            Dim s As String = ShowHelp.GetHelp("2", "COL2", "", "", "", "", True, ComboC13, "", "")
            If s.Trim <> "" Then AddItem(Split(s, "|_|")(0), 1)
        End If
    End Sub

    ''' <summary>Clicking an item's name shows its stock at the site.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicking an item's name shows its stock only while browsing, and only for the site in
        ' ComboC13.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC01Name OrElse myDataFlag <> 0 Then Exit Sub
        If Trim(mydt2.Rows(e.RowIndex)("C01") & "") = "" Then Exit Sub
        Dim frm As New prnItemList With {.Owner = Me}
        frm.gHelp(Trim(mydt2.Rows(e.RowIndex)("C01") & ""), ComboC13.SelectedValue, "0")
    End Sub

    ''' <summary>A double click on a line's name while editing opens the item list to add items.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The double click is passed on as a click on the item button of the same row.
        If myDataFlag <> 0 AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex = ColC01Name Then DataGridView1_CellContentClick(sender, New DataGridViewCellEventArgs(ColC01, e.RowIndex))
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' The entered cell is highlighted only while adding or editing; leaving clears the colour
        ' in any mode.
        If myDataFlag <> 0 AndAlso e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>Quantity, price and discount must be numbers.</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Only columns from ColC03 to ColC05 are checked, with ColUnit excluded, and blank values
        ' pass.
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < ColC03 OrElse e.ColumnIndex > ColC05 OrElse e.ColumnIndex = ColUnit Then Exit Sub
        If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "") : e.Cancel = True
    End Sub

    ''' <summary>An item code typed into a line is looked up like a scanned one.</summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC01 Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        ' A typed code with no name has not been looked up yet. Clearing it makes the row blank,
        ' and AddItem fills the first blank row: this one, unless an earlier row is blank too. The
        ' code is then replaced by the full item with quantity 1.
        If Trim(r("C01") & "") <> "" AndAlso Trim(r("C01Name") & "") = "" Then
            Dim code As String = Trim(r("C01") & "")
            r("C01") = "" : AddItem(code, 1)
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' SamMoney writes C06, which is not one of these three columns, so its change does not
        ' call SamMoney again.
        If myDataFlag <> 0 AndAlso (e.ColumnIndex = ColC03 OrElse e.ColumnIndex = ColC04 OrElse e.ColumnIndex = ColC05) Then SamMoney()
    End Sub

    ''' <summary>Lot columns show only when lots are kept (publeB5GS).</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For Each c As Integer In {Col批號, Col有效日, Col_GS3, Col_GS4, Col批號2, Col有效日2}
            DataGridView1.Columns(c).Visible = publeB5GS
        Next
        DataGridView1.Columns(ColImage).Visible = PubItemImageShow
        ' The grid is read-only while browsing.
        DataGridView1.ReadOnly = (myDataFlag = 0)
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Grid data errors are dropped without the grid's default error dialog.
        e.ThrowException = False
    End Sub

    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        ' Y 55 marks the enlarged state, so each double click switches between the two layouts.
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, ColImage, True)
        End If
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the list.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView1.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, ColImage, PuImageHight, "C01")
        lblimg.Visible = False
        ' The counter set here stops later scrolls from loading again until ShowGrid resets it.
        load_pic_x += 1
    End Sub

    ''' <summary>A new return: today, the login site and staff, an empty line, fields open.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        ComboA02.SelectedValue = "A" : ComboC13.SelectedValue = PuWarehouse
        ' The 自動編號 text only holds the place; the real number comes from NumberMY on save. Tax
        ' starts at 0 and the staff is the login.
        TxtA01.Text = fw("自動編號") : TxtC01.Text = CDays() : TxtC10.Text = PubLoginID : TxtC14.Text = "0"
        Label5.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", PubLoginID) : LKC02.Text = ""
        ShowGrid()
        ' The number and amount stay read-only because they come from NumberMY and SamMoney.
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC03.ReadOnly = True
        pub_SetButtons2(Me, False, False, False)
        TxtC02.Focus()
    End Sub

    ''' <summary>Editing is refused once the return is settled or its period closed.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' The settlement check runs first, then the closed-period check. The first message found
        ' blocks editing.
        Dim msg As String = Fun_App.ChackDataDelete_AppItemInOut(Me.Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
        If msg = "" Then Fun_App10.CheckCloseDate(ComboC13.SelectedValue & "", TxtC01.Text, msg, "")
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        myDataFlag = 2
        ShowGrid()
        ' The warehouse is locked because cmdUpdate puts the old stock back at the warehouse
        ' shown. A different site would receive stock that was taken from another.
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC03.ReadOnly = True : ComboC13.Enabled = False
        pub_SetButtons2(Me, False, False, False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Browse mode is set before showing, so ShowGrid reloads the stored lines without a blank
        ' row, and unsaved line edits are dropped.
        myDataFlag = 0
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>Stock of return no (TBB017, lots TBB017GS) taken out (sign -1) or put back (1) at its site, after the period check.</summary>
    Private Function StockPost(ByVal no As String, ByVal wh As String, ByVal day As String, ByVal sign As Integer, ByRef msg As String) As Boolean
        ' AndAlso stops at the first failure, and msg carries its reason. The order is period
        ' check, item stock from TBB017, then lot stock from TBB017GS.
        Return Fun_App10.CheckCloseDate(wh, day, msg, "") AndAlso fun_whstock(AdoConn1, "TBB017", "TBB017", True, sign, no, "", msg) AndAlso
            fun_whstock_GS(AdoConn1, "TBB017GS", "TBB017GS", day, sign, no, msg)
    End Function

    ''' <summary>Saves the return in one transaction: an edit first puts its old stock back and drops its lines, the header and
    ''' lines (and their lots) are written under the number, then the stock is taken out.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        ' The messages are joined, so every problem found is shown at once.
        Dim msg As String = ChackFun.ChackDay(TxtC01.Text, "日期", True) & ChackFun.ChackData(TxtC08.Text, "備註", 255, False) & ChackFun.ChackNumeric(TxtC14.Text, "稅額", 9, False)
        If SqlValueP(AdoConn1, "select A01 from TBA006 where A01=?", TxtC02.Text.Trim) = "" Then msg &= fw("此廠商編號不存在!!")
        If TxtC10.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA007 where A01=?", TxtC10.Text.Trim) = "" Then msg &= fw("員工代號不存在!!")
        ' The blank typing row is left out; if no lines remain, the save stops.
        Dim lines As DataRow() = mydt2.Select("C01<>''")
        If lines.Length = 0 Then msg &= fw("請輸入商品")
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        ' This brings prosum and allsum up to date before they are written.
        SamMoney()
        Dim no As String = TxtA01.Text.Trim, wh As String = ComboC13.SelectedValue & "", A02 As String = ComboA02.SelectedValue & ""
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If myDataFlag = 2 Then
                ' The old stock is put back using the date stored in TBB016, not the edited date,
                ' so the reversal is checked against the period it was first posted in. The old
                ' lots and lines are then deleted and written again.
                If Not StockPost(no, wh, SqlValueP(AdoConn1, "select C01 from TBB016 where A01=?", no), 1, msg) Then Err.Description = msg : Err.Raise(1)
                SqlExecP(AdoConn1, "delete from TBB017GS where A01=?", no)
                SqlExecP(AdoConn1, "delete from TBB017 where A01=?", no)
                SqlExecP(AdoConn1, "update TBB016 set C01=?,C02=?,C03=?,C08=?,C10=?,C11=?,C14=?,C17=? where A01=?",
                         TxtC01.Text, TxtC02.Text.Trim, prosum, TxtC08.Text, TxtC10.Text.Trim, allsum, CDBL_X(TxtC14.Text), CDays(), no)
            Else
                ' A new return gets its number from NumberMY by date, and C12 and C15 start at 0.
                no = NumberMY(AdoConn1, "TBB016", "A01", TxtC01.Text, False)
                SqlExecP(AdoConn1, "insert into TBB016 (A01,A02,C01,C02,C03,C08,C10,C11,C12,C13,C14,C15,C16,C17) values (?,?,?,?,?,?,?,?,0,?,?,0,?,?)",
                         no, A02, TxtC01.Text, TxtC02.Text.Trim, prosum, TxtC08.Text, TxtC10.Text.Trim, allsum, wh, CDBL_X(TxtC14.Text), CDays(), CDays())
            End If
            Dim i As Integer = 0
            For Each r As DataRow In lines
                ' A03 is renumbered 1, 2, 3… in grid order. Each lot row uses the same A03, with
                ' the site in C02 and the line quantity in C07.
                i += 1
                SqlExecP(AdoConn1, "insert into TBB017 (A01,A02,A03,C01,C02,C03,C04,C05,C06) values (?,?,?,?,?,?,?,?,?)",
                         no, A02, i, r("C01") & "", r("C02") & "", CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C05")), CDBL_X(r("C06")))
                SqlExecP(AdoConn1, "insert into TBB017GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,?,?,?,0,'','','')",
                         no, A02, i, r("C01") & "", wh, r("批號") & "", r("有效日") & "", r("GS3") & "", r("GS4") & "", CDBL_X(r("C03")))
            Next
            ' The stock leaves with the new date. A failure here also rolls back the reversal, the
            ' deletes and the writes above.
            If Not StockPost(no, wh, TxtC01.Text, -1, msg) Then Err.Description = msg : Err.Raise(1)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            ' After a rollback the screen stays in add or edit mode with the entries kept.
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        ' gHelp returns this flag. Afterwards the list holds only the saved return.
        PrileByReturnOK = True
        myDataFlag = 0
        mydt1.Clear()
        mydt1.Merge(SqlTableP(AdoConn1, "select * from TBB016 where A01=?", no))
        myRS.ResetBindings(False) : myRS.Position = mydt1.Rows.Count - 1
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>Deletes the return after asking, unless it is settled: its stock is put back, its income, lots, lines and header go.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = Fun_App.ChackDataDelete_AppItemInOut(Me.Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
        ' Settled returns are refused. The closed-period check happens inside StockPost.
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        If MsgBox_fw(LanguageText("1222", ""), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim no As String = TxtA01.Text.Trim
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            ' The stock goes back first, then the income is deleted; either failure raises and
            ' rolls back.
            If Not StockPost(no, ComboC13.SelectedValue & "", TxtC01.Text, 1, msg) OrElse Not Fun_App7.fun_DelTBB012(AdoConn1, "R", no, ComboA02.SelectedValue & "", msg) Then Err.Description = msg : Err.Raise(1)
            ' Lots and lines are deleted before their header.
            For Each tb As String In {"TBB017GS", "TBB017", "TBB016"}
                SqlExecP(AdoConn1, "delete from " & tb & " where A01=?", no)
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        ' The removed return leaves the list, and the one that becomes current is shown.
        myRS.RemoveCurrent()
        subShowData()
    End Sub

    ''' <summary>列印: the return on its Excel template (TBB016).</summary>
    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As String = "", t As String = "", show As Boolean = False, msg As String = ""
        ' Only a failed print shows fun_Exceldefprn2_Npoi's message.
        If Not fun_Exceldefprn2_Npoi("TBB016", TxtA01.Text.Trim, True, f, t, show, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>外加稅額: while editing, the tax on top of the amount (TxtC03 × PuC20), as the receipt's 外加稅額; then the total.</summary>
    Private Sub LKC14_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC14.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        ' The first SamMoney brings prosum up to date for the tax. The second puts the new tax
        ' into the total. With prosum 1000 and PuC20 at 0.05, the tax is 50 and the total 1050.
        SamMoney()
        TxtC14.Text = FormatRound(RoundS(prosum * CDBL_X(PuC20), intRound), False, False)
        SamMoney()
    End Sub

    ''' <summary>傳: the voucher of the return's income (TBB012 kind R; subShowData keeps it in the Tag), as the receipts open theirs.</summary>
    Private Sub Linksummons_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        ' An empty Tag means the return has no voucher to open.
        If Linksummons.Tag & "" = "" Then Exit Sub
        Dim f As New frmSummons
        f.gHelp(Linksummons.Tag, "", "")
        ' The voucher form is shown modally and disposed afterwards.
        f.Dispose()
    End Sub

End Class
