Partial Public Class frmInvtryChange

    ' The stock adjustment (TBB006 head, TBB007 lines, their lots TBB007GS): browsing in the shape of frmItemReceived2's, the record cycle in frmItemReturn's.

    ''' <summary>Shows the current adjustment of the list (TBB006), its input way (C03) and its lines (TBB007), with an empty line while adding or editing.</summary>
    Private Sub subShowData()
        Dim cur As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, cur)
        mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,b.*,c.C01 as C01Name," & Ft_IIF_Isnull("x.C01", "''") & " as Unit from ((TBB007 b left join TBA011 c on b.C01=c.A01) left join TBA105 x on c.C07=x.A01)" &
            " where b.A01=? order by b.A03", If(cur Is Nothing, "", Trim(cur("A01") & "")))
        mydt2.Columns.Add("G1Image", GetType(Object))
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
        If cur IsNot Nothing AndAlso cur.Row.Table.Columns.Contains("C03") Then If Trim(cur("C03") & "") = "B" Then rbC03b.Checked = True Else rbC03a.Checked = True
        LabEditEND.Text = If(cur Is Nothing, "", fun_User最後修改者資訊(AdoConn1, "11", Trim(cur("A01") & ""), ""))
        If myDataFlag <> 0 Then mydt2.Rows.Add(mydt2.NewRow())
        SamMoney()
    End Sub

    ''' <summary>Fills the store and warehouse lists, applies the rights of screen 1030 and loads the adjustments of the default days (or PA01).</summary>
    Private Sub frmInvtryChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrint.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC13, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC13.SelectedValue = PuWarehouse
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            If mydt1.Columns.Contains("A02") Then mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData()
            pub_LockInputs(Me, True)
            pub_SetButtons2(Me, True, True, False)
            ' The item console hands its item in (aRets) for a new adjustment of it.
            If TypeOf Owner Is frmItemMain AndAlso cmdAdd.Enabled Then cmdAdd_Click(cmdAdd, EventArgs.Empty) : AddItem(CType(Owner, frmItemMain).aRets(0), 0)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
    End Sub

    Private Sub frmInvtryChange_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    Private Sub frmInvtryChange_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    Private Sub frmInvtryChange_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>查詢 finds an adjustment through its lookup screen (frmInvtryChangeQuest) and shows it.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aWhere, aWhereE, False, "", False)
            If Not frmInvtryChangeQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aWhere, aWhereE, "A", ComboC13.SelectedValue & "") Then Exit Sub
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aWhereE, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aWhere(1), aWhere(5)}))
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Opens the barcode screen on the adjustment's items.</summary>
    Private Sub Cbarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim frm As New frmBarcode2 With {.Owner = Me}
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
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll or binding of the lines.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If Not PubItemImageShow OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView1, mydt2, ColImage, 0, "C01")
        load_pic_x += 1
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        DataGridView1.Columns(ColImage).Visible = PubItemImageShow
        DataGridView1.ReadOnly = (myDataFlag = 0)
        DataGridView1.Columns(ColC03).ReadOnly = (myDataFlag = 0) : DataGridView1.Columns(ColC04).ReadOnly = (myDataFlag = 0)
        load_pic_x = 0
        DataGridView1_Scroll(DataGridView1, Nothing)
    End Sub

    ''' <summary>Picks the adjusting staff (TxtC09; Label3 shows the name): one click when puC9001 is "A", else a double click, as frmItemReceived picks its staff.</summary>
    Private Sub TxtC09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC09.Click, TxtC09.DoubleClick
        If TxtC09.ReadOnly Then Exit Sub
        Dim isClick As Boolean = Not TypeOf e Is MouseEventArgs OrElse CType(e, MouseEventArgs).Clicks = 1
        If (puC9001 = "A") <> isClick Then Exit Sub
        Dim strGetValue As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC13, "", "")
        If strGetValue.Trim = "" Then Exit Sub
        Dim a() As String = Split(strGetValue, "|_|")
        TxtC09.Text = a(0)
        If a.Length > 1 Then Label3.Text = a(1)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmInvtryChange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>A double click on a line's picture shows it large.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColImage Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(DataGridView1.Rows(e.RowIndex).Cells(ColC01).Value & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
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

    ''' <summary>A line's change: the typed quantity (C04) itself, or, counting the actual stock (rbC03a), the count less the site's stock
    ''' without this adjustment's own change; its amount (C06) at the item's average cost (C03).</summary>
    Private Sub CalcLine(ByVal r As DataRow)
        Dim code As String = Trim(r("C01") & "")
        If code = "" Then Exit Sub
        Dim q As Double = CDBL_X(r("C04"))
        If rbC03a.Checked Then
            q -= CDBL_X(SqlValueP(AdoConn1, "select C01 from TBB005 where A01=? and A02='A' and A03=?", code, ComboC13.SelectedValue & ""))
            If myDataFlag = 2 Then q += CDBL_X(SqlValueP(AdoConn1, "select sum(C02) from TBB007 where A01=? and C01=?", TxtA01.Text.Trim, code))
        End If
        r("C02") = q
        r("C06") = RoundS(q * CDBL_X(r("C03")), intRound)
    End Sub

    ''' <summary>The total (C10) of the lines' amounts; the header shows the count, the gain and the loss.</summary>
    Private Sub SamMoney()
        TxtC10.Text = FormatRound((From r In mydt2.AsEnumerable Where r.RowState <> DataRowState.Deleted Select CDBL_X(r("C06"))).Sum, False, False)
        getGVHeadSum(DataGridView1, mydt2, True, ColC01, ColC01Name, ColC02, False, Nothing, True)
    End Sub

    ''' <summary>Puts item code into its line (or the empty one): name, unit, cost; qty is added to the line's quantity.</summary>
    Private Sub AddItem(ByVal code As String, ByVal qty As Double)
        Dim it As DataTable = SqlTableP(AdoConn1, "select a.A01,a.C01,a.C34," & Ft_IIF_Isnull("k.C01", "''") & " as Unit from TBA011 a left join TBA105 k on a.C07=k.A01 where a.A01=?", code)
        If it.Rows.Count = 0 Then MsgBox_fw(fw("查無此商品") & ":" & code, MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim r As DataRow = mydt2.Select("C01='" & Trim(it.Rows(0)("A01") & "").Replace("'", "''") & "'").FirstOrDefault
        If r Is Nothing Then r = mydt2.Select("C01 is null or C01=''").FirstOrDefault
        If r Is Nothing Then r = mydt2.NewRow() : mydt2.Rows.Add(r)
        If Trim(r("C01") & "") = "" Then
            r("G1D") = "DL" : r("C01") = Trim(it.Rows(0)("A01") & "") : r("C01Name") = it.Rows(0)("C01") : r("Unit") = it.Rows(0)("Unit")
            r("C03") = CDBL_X(it.Rows(0)("C34")) : r("C04") = 0
            mydt2.Rows.Add(mydt2.NewRow())
        End If
        r("C04") = CDBL_X(r("C04")) + qty
        CalcLine(r)
        SamMoney()
    End Sub

    ''' <summary>A new adjustment: today, the login staff, the site, an empty line, fields open.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        ComboA02.SelectedValue = "A" : ComboC13.SelectedValue = PuWarehouse
        TxtA01.Text = fw("自動編號") : TxtC01.Text = CDays() : txtC14.Text = ctime5() : TxtC09.Text = PubLoginID
        Label3.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", PubLoginID)
        mydt2.Clear() : mydt2.Rows.Add(mydt2.NewRow())
        DataGridView1_DataBindingComplete(DataGridView1, Nothing)
        SamMoney()
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC10.ReadOnly = True
        pub_SetButtons2(Me, False, False, False)
        TxtIn.Focus()
    End Sub

    ''' <summary>Editing is refused once the site's period is closed.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        If Not CheckCloseDate(ComboC13.SelectedValue & "", TxtC01.Text, msg, "") Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        myDataFlag = 2
        subShowData()
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC10.ReadOnly = True : ComboC13.Enabled = False
        pub_SetButtons2(Me, False, False, False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>The change of adjustment no (TBB007, lots TBB007GS) put into (sign 1) or taken back from (-1) the stock of its site, after the period check.</summary>
    Private Function StockPost(ByVal no As String, ByVal wh As String, ByVal day As String, ByVal sign As Integer, ByRef msg As String) As Boolean
        Return CheckCloseDate(wh, day, msg, "") AndAlso fun_whstock(AdoConn1, "TBB007", "TBB007", True, sign, no, "", msg) AndAlso
            fun_whstock_GS(AdoConn1, "TBB007GS", "TBB007GS", day, sign, no, msg)
    End Function

    ''' <summary>Saves the adjustment in one transaction: an edit first takes its old change back, the header (TBB006) and lines
    ''' (TBB007, lots TBB007GS) are written under the number, then the change is put into the stock.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        Dim msg As String = ChackFun.ChackDay(TxtC01.Text, "日期", True) & ChackFun.ChackData(TxtC04.Text, "備註", 255, False) &
            ChackFun.ChackData(ComboC13.SelectedValue & "", "據點", 5, True)
        If SqlValueP(AdoConn1, "select A01 from TBA007 where A01=?", TxtC09.Text.Trim) = "" Then msg &= fw("員工代號不存在!!")
        If mydt2.Select("C01<>''").Length = 0 Then msg &= fw("請輸入商品")
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        For Each r As DataRow In mydt2.Select("C01<>''")
            CalcLine(r)
        Next
        SamMoney()
        Dim no As String = TxtA01.Text.Trim, wh As String = ComboC13.SelectedValue & "", A02 As String = ComboA02.SelectedValue & ""
        Dim head As DataTable = mydt1.Clone
        head.PrimaryKey = Nothing
        If myDataFlag = 2 Then head.ImportRow(CType(myRS.Current, DataRowView).Row) Else head.Rows.Add(head.NewRow())
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If myDataFlag = 2 Then
                If Not StockPost(no, wh, SqlValueP(AdoConn1, "select C01 from TBB006 where A01=?", no), -1, msg) Then Err.Description = msg : Err.Raise(1)
                SqlExecP(AdoConn1, "delete from TBB007GS where A01=?", no)
            Else
                no = NumberMY(AdoConn1, "TBB006", "A01", TxtC01.Text, False)
                If head.Columns.Contains("C17") Then head.Rows(0)("C17") = ctime5()
                If head.Columns.Contains("C19") Then head.Rows(0)("C19") = PubLoginID
            End If
            Dim values As New Dictionary(Of String, Object) From {{"A01", no}, {"C01", TxtC01.Text}, {"C03", If(rbC03a.Checked, "A", "B")}, {"C04", TxtC04.Text},
                {"C09", TxtC09.Text.Trim}, {"C10", CDBL_X(TxtC10.Text)}, {"C11", ""}, {"C13", wh}, {"C14", txtC14.Text}, {"C18", ctime5()}, {"C20", PubLoginID}}
            For Each kv In values
                If head.Columns.Contains(kv.Key) AndAlso (TypeOf kv.Value IsNot String OrElse head.Columns(kv.Key).DataType Is GetType(String)) Then head.Rows(0)(kv.Key) = kv.Value
            Next
            pub_DtillWrite(AdoConn1, "TBB006", no, A02, head, "A01")
            pub_DtillWrite(AdoConn1, "TBB007", no, A02, mydt2, "C01")
            SqlExecP(AdoConn1, "insert into TBB007GS select A01,A02,A03,C01,?,'','','','',C02,0,'','','',C06 from TBB007 where A01=?", wh, no)
            If Not StockPost(no, wh, TxtC01.Text, 1, msg) Then Err.Description = msg : Err.Raise(1)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        myDataFlag = 0
        If TypeOf Owner Is frmItemMain Then CType(Owner, frmItemMain).reload1 = True
        mydt1.Clear()
        mydt1.Merge(SqlTableP(AdoConn1, "select * from TBB006 where A01=?", no))
        myRS.ResetBindings(False) : myRS.Position = mydt1.Rows.Count - 1
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>Deletes the adjustment after asking: its change is taken back from the stock, its lots, lines and header go.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1222", ""), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim no As String = TxtA01.Text.Trim, msg As String = ""
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If Not StockPost(no, ComboC13.SelectedValue & "", TxtC01.Text, -1, msg) Then Err.Description = msg : Err.Raise(1)
            For Each tb As String In {"TBB007GS", "TBB007", "TBB006"}
                SqlExecP(AdoConn1, "delete from " & tb & " where A01=?", no)
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        myRS.RemoveCurrent()
        subShowData()
    End Sub

    ''' <summary>A scanned barcode or typed item code counts the item once more.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then Err.Description = strG : Err.Raise(1)
            AddItem(dt1.Rows(0)("A01") & "", 1)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = "" : TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>匯入: items from an Excel sheet (code in column A, quantity in column F, as the transfer imports) become lines.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim dt As DataTable = frmTransferMaster.TransferSheet(Me)
        If dt Is Nothing Then Exit Sub
        If myDataFlag = 0 Then cmdAdd_Click(cmdAdd, EventArgs.Empty)
        For Each r As DataRow In dt.Rows
            AddItem(r("A") & "", CDBL_X(r("F")))
        Next
    End Sub

    ''' <summary>差異表: the adjustment on its print format (TBB006).</summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If TxtA01.Text.Trim <> "" Then frmTransferMaster.PrintTransfer("TBB006", TxtA01.Text.Trim, Me)
    End Sub

    ''' <summary>盤點表: the present stock list, to count from.</summary>
    Private Sub cmdPrint2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint2.Click
        Dim f As New prnInvtry With {.Owner = Me}
        f.Show()
    End Sub

    ''' <summary>The input way (actual stock or change) works the lines out again.</summary>
    Private Sub rbC03a_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbC03a.CheckedChanged
        If myDataFlag = 0 Then Exit Sub
        For Each r As DataRow In mydt2.Select("C01<>''")
            CalcLine(r)
        Next
        SamMoney()
    End Sub

    ''' <summary>讀取圖片: shows the lines' pictures, or hides them.</summary>
    Private Sub CheckOPEN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckOPEN.CheckedChanged
        DataGridView1.Columns(ColImage).Visible = CheckOPEN.Checked
        If Not CheckOPEN.Checked Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, ColImage, PuImageHight, "C01")
        lblimg.Visible = False
    End Sub

    ''' <summary>DL deletes the line; the item button picks an item for it.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        If e.ColumnIndex = ColDL Then
            mydt2.Rows.RemoveAt(e.RowIndex)
            If mydt2.Rows.Count = 0 Then mydt2.Rows.Add(mydt2.NewRow())
            SamMoney()
        ElseIf e.ColumnIndex = ColC01 Then
            Dim s As String = ShowHelp.GetHelp("2", "COL2", "", "", "", "", True, ComboC13, "", "")
            If s.Trim <> "" Then AddItem(Split(s, "|_|")(0), If(rbC03a.Checked, 0, 1))
        End If
    End Sub

    ''' <summary>Clicking an item's name shows its stock at the site.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC01Name OrElse myDataFlag <> 0 Then Exit Sub
        If Trim(mydt2.Rows(e.RowIndex)("C01") & "") = "" Then Exit Sub
        Dim frm As New prnItemList With {.Owner = Me}
        frm.gHelp(Trim(mydt2.Rows(e.RowIndex)("C01") & ""), ComboC13.SelectedValue, "0")
    End Sub

    ''' <summary>Cost and quantity must be numbers.</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 OrElse (e.ColumnIndex <> ColC03 AndAlso e.ColumnIndex <> ColC04) Then Exit Sub
        If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "") : e.Cancel = True
    End Sub

    ''' <summary>An item code typed into a line is looked up like a scanned one.</summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC01 Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        If Trim(r("C01") & "") <> "" AndAlso Trim(r("C01Name") & "") = "" Then
            Dim code As String = Trim(r("C01") & "")
            r("C01") = "" : AddItem(code, 0)
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse (e.ColumnIndex <> ColC03 AndAlso e.ColumnIndex <> ColC04) Then Exit Sub
        CalcLine(mydt2.Rows(e.RowIndex))
        SamMoney()
    End Sub

    ''' <summary>藍芽盤點: counting with a Bluetooth scanner, which types each barcode into the scan box: a new adjustment unless one is
    ''' being entered, its quantities taken as the counted stock (實際現有庫存), the scan box on barcodes, so each scan counts its item once more.</summary>
    Private Sub cmdInput2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput2.Click
        If myDataFlag = 0 Then
            If Not cmdAdd.Enabled Then Exit Sub
            cmdAdd_Click(cmdAdd, EventArgs.Empty)
        End If
        rbC03a.Checked = True
        If CheckBox2.Tag <> "A" Then CheckBox2.Checked = Not CheckBox2.Checked
        TxtIn.Focus()
    End Sub

    ''' <summary>標籤: labels of the lines' items, as many as each line's quantity, with the shelf places of the adjustment's warehouse (as frmItemReceived's).</summary>
    Private Sub CprnLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CprnLabel.Click
        pri_datatable_item_itemname_qty(mydt2, "C01", "C01Name", "C04", ComboC13.SelectedValue & "")
    End Sub

    ''' <summary>備註: the adjustment's note (TxtC04, TBB006 C04), changed in the message screen outside of editing, as the receipts' note link; saved at once.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        frmMessage.EditDocumentNote(Me, TxtC04, myRS, "TBB006", "C04", TxtA01.Text, ComboA02.SelectedValue & "")
    End Sub

End Class
