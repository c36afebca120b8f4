Imports EZTSlogic
Partial Public Class frmBOMMaterialOut

    ''' <summary>加工領料單 (TBB018 of a BOM order, C21 TBB163; lines TBB019 and their lots TBB019GS): lists, rights of screen 1101, the issues of the last days or the one asked for, the last shown.</summary>
    Private Sub frmBOMMaterialOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrint.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC11, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC11.SelectedValue = PuWarehouse
            If PuC719 <> "" AndAlso PuC720 <> "" AndAlso PuC721 <> "" Then rb1.Text = PuC719 : rb2.Text = PuC720 : rb3.Text = PuC721
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            mycnStr = fun_FormSQL_formLoad(Me, If(PriByReceivedID.Trim <> "", PriByReceivedID, PA01), "A", False, "", "", False, "")
            If PriByReceivedID.Trim <> "" Then
                cmdAdd.Enabled = False : Cquest.Enabled = False
                If Not PribolEdit Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData()
            pub_LockInputs(Me, True)
            pub_SetButtons2(Me, True, True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
    End Sub

    ''' <summary>Shows the current issue: its header fields, its usage (C08), the keeper's name and its lines.</summary>
    Private Sub subShowData()
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        Dim t As String = If(row Is Nothing, "1", Trim(row("C08") & ""))
        rb1.Checked = (t = "1") : rb2.Checked = (t = "2") : rb3.Checked = (t <> "1" AndAlso t <> "2")
        If row Is Nothing Then ComboC11.SelectedValue = PuWarehouse
        Label3.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", TxtC02.Text.Trim)
        LabEditEND.Text = If(row Is Nothing, "", fw("最後修改") & " " & Trim(row("C13") & "") & " " & Trim(row("C15") & ""))
        ShowGrid()
    End Sub

    ''' <summary>The issue's lines with item name, unit, lot and the receiver's name; an empty line to type into while editing.</summary>
    Private Sub ShowGrid()
        Dim s As String = "select 'DL' as G1D," & MLogin.Ft_ImageCol & " as G1Image,a.C01,a.C02,b.C01 as C02Name,a.C03,a.C04," &
            MLogin.Ft_IIF_Isnull("k.C01", "''") & " as Unit,a.C05,a.C06,rtrim(" & MLogin.Ft_IIF_Isnull("g.C03", "''") & ") as 批號,rtrim(" &
            MLogin.Ft_IIF_Isnull("g.C04", "''") & ") as 有效日,rtrim(" & MLogin.Ft_IIF_Isnull("g.C05", "''") & ") as GS3,rtrim(" &
            MLogin.Ft_IIF_Isnull("g.C06", "''") & ") as GS4,a.C08,c.C02 as C08Name,a.C07,a.A03" &
            " from ((((TBB019 a left join TBA011 b on a.C02=b.A01) left join TBA105 k on b.C07=k.A01) left join TBA007 c on a.C08=c.A01)" &
            " left join TBB019GS g on a.A01=g.A01 and a.A03=g.A03) where a.A01=? and a.A02=? order by a.A03"
        mydt2 = SqlTableP(AdoConn1, s, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        If myDataFlag <> 0 Then mydt2.Rows.Add(mydt2.NewRow())
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
        load_pic_x = 0
    End Sub

    ''' <summary>The total amount (C03) is the sum of the lines' amounts (C06 = quantity C04 × cost C05).</summary>
    Private Sub SamMoney()
        Dim sum As Double = 0
        For Each r As DataRow In mydt2.Rows
            If r.RowState = DataRowState.Deleted OrElse Trim(r("C02") & "") = "" Then Continue For
            r("C06") = RoundS(CDBL_X(r("C04")) * CDBL_X(r("C05")), intRound)
            sum += CDBL_X(r("C06"))
        Next
        TxtC03.Text = FormatRound(sum, False, False)
    End Sub

    ''' <summary>Puts item code into the empty line (or a new one), with its name, unit and cost (TBA011.C34), quantity qty.</summary>
    Private Sub AddItem(ByVal code As String, ByVal qty As Double)
        Dim it As DataTable = SqlTableP(AdoConn1, "select a.A01,a.C01,a.C34," & MLogin.Ft_IIF_Isnull("k.C01", "''") & " as Unit from TBA011 a left join TBA105 k on a.C07=k.A01 where a.A01=?", code)
        If it.Rows.Count = 0 Then MsgBox_fw(fw("查無此商品") & ":" & code, MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim r As DataRow = mydt2.Select("C02 is null or C02=''").FirstOrDefault
        If r Is Nothing Then r = mydt2.NewRow() : mydt2.Rows.Add(r)
        r("C02") = Trim(it.Rows(0)("A01") & "") : r("C02Name") = it.Rows(0)("C01") : r("Unit") = it.Rows(0)("Unit")
        r("C04") = qty : r("C05") = CDBL_X(it.Rows(0)("C34")) : r("C08") = TxtC02.Text.Trim
        mydt2.Rows.Add(mydt2.NewRow())
        SamMoney()
    End Sub

    Private Sub frmBOMMaterialOut_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    ''' <summary>Keeps the lines grid below the scan box and as wide and high as the form.</summary>
    Private Sub frmBOMMaterialOut_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmBOMMaterialOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    ''' <summary>F2 goes to the scan box while editing; Esc leaves the screen in browse mode.</summary>
    Private Sub frmBOMMaterialOut_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F2 AndAlso myDataFlag <> 0 Then TxtIn.Focus()
        If e.KeyCode = Keys.Escape AndAlso myDataFlag = 0 Then Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>The four moves through the issues loaded.</summary>
    Private Sub cmdMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click, cmdPrevious.Click, cmdNext.Click, cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        Dim back As Boolean = (sender Is cmdFirst OrElse sender Is cmdPrevious)
        If (back AndAlso myRS.Position = 0) OrElse (Not back AndAlso myRS.Position = myRS.Count - 1) Then
            MsgBox_fw(LanguageText(If(back, "1221", "1220"), ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        If sender Is cmdFirst Then myRS.MoveFirst() Else If sender Is cmdPrevious Then myRS.MovePrevious() Else If sender Is cmdNext Then myRS.MoveNext() Else myRS.MoveLast()
        subShowData()
    End Sub

    ''' <summary>查詢: an issue found through the issues' lookup screen.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aWhere, aWhereE, False, "", False)
            If Not frmBOMMaterialOutQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aWhere, aWhereE, ComboA02.SelectedValue & "", ComboC11.SelectedValue & "") Then Exit Sub
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = fun_FormSQL_QuestToForm(Me.Name, aWhereE, False, "", "")
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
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
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    ''' <summary>產生營業費用: the expense documents of the issue can be looked at only when it makes them.</summary>
    ''' <summary>出庫用途 (C08): 1 報廢, 2 消耗, 3 其他用途; the usage link shows the one chosen.</summary>
    ''' <summary>出庫用途: the names of the three usages are set in the options (PuC719-PuC721); they are shown again on return.</summary>
    ''' <summary>費用單據查看: the expense entries (TBB012, kind A) made from this issue.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim dt As DataTable = SqlTableP(AdoConn1, "select * from TBB012 where C10='A' and C11=?", TxtA01.Text.Trim)
        If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") Else pub_DtToExcel(dt, LinkLabel1.Text & " " & TxtA01.Text.Trim)
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>倉管人員: picked from the staff of the issuing site; a click on an empty box opens the list too.</summary>
    ''' <summary>A scanned barcode or typed item code adds the item with quantity 1.</summary>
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

    ''' <summary>DL deletes the line; the item button picks an item, the C07 button a receiver (C08) for the line.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Select Case e.ColumnIndex
            Case ColDL
                mydt2.Rows.RemoveAt(e.RowIndex)
                If mydt2.Rows.Count = 0 Then mydt2.Rows.Add(mydt2.NewRow())
                SamMoney()
            Case ColC02
                Dim s As String = ShowHelp.GetHelp("2", "COL2", "", "", "", "", True, ComboC11, "", "")
                If s.Trim <> "" Then AddItem(Split(s, "|_|")(0), 1)
            Case DataGridView1.Columns("C07").Index
                Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC11, "", "")
                If s.Trim <> "" Then mydt2.Rows(e.RowIndex)("C08") = Split(s, "|_|")(0) : mydt2.Rows(e.RowIndex)("C08Name") = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", Split(s, "|_|")(0))
        End Select
    End Sub

    ''' <summary>Clicking an item code shows the item's stock at the issuing site.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC02Name OrElse myDataFlag <> 0 Then Exit Sub
        If Trim(mydt2.Rows(e.RowIndex)("C02") & "") = "" Then Exit Sub
        Dim frm As New prnItemList With {.Owner = Me}
        frm.gHelp(Trim(mydt2.Rows(e.RowIndex)("C02") & ""), ComboC11.SelectedValue, "0")
    End Sub

    ''' <summary>A double click on a line's name while editing opens the item list to add items.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag <> 0 AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex = ColC02Name Then DataGridView1_CellContentClick(sender, New DataGridViewCellEventArgs(ColC02, e.RowIndex))
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag <> 0 AndAlso e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>Quantity and cost must be numbers.</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse (e.ColumnIndex <> ColC04 AndAlso e.ColumnIndex <> ColC05) Then Exit Sub
        If (e.FormattedValue & "").Trim <> "" AndAlso Not IsNumeric(e.FormattedValue) Then MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "") : e.Cancel = True
    End Sub

    ''' <summary>An item code typed into a line is looked up like a scanned one.</summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> ColC02 Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        If Trim(r("C02") & "") <> "" AndAlso Trim(r("C02Name") & "") = "" Then
            Dim code As String = Trim(r("C02") & "")
            r("C02") = "" : AddItem(code, 1)
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag <> 0 AndAlso (e.ColumnIndex = ColC04 OrElse e.ColumnIndex = ColC05) Then SamMoney()
    End Sub

    ''' <summary>Pictures show only when set (PubItemImageShow); the lines can be typed into only while editing.</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        DataGridView1.Columns(ColImage).Visible = PubItemImageShow
        DataGridView1.ReadOnly = (myDataFlag = 0)
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Only digits, a point and a minus go into the quantity and cost cells.</summary>
    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex
        If (c = ColC04 OrElse c = ColC05) AndAlso Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." OrElse e.KeyChar = "-") Then e.Handled = True
    End Sub

    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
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
        grid_load_pic(DataGridView1, mydt2, ColImage, PuImageHight, "C02")
        lblimg.Visible = False
        load_pic_x += 1
    End Sub

    ''' <summary>A new issue of a BOM order: today, the login site, usage 1, an empty line, fields open.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        ComboA02.SelectedValue = "A" : ComboC11.SelectedValue = PuWarehouse
        TxtA01.Text = fw("自動編號") : TxtC01.Text = CDays() : TxtC02.Text = PubLoginID : Label3.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", PubLoginID)
        rb1.Checked = True
        ShowGrid()
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC03.ReadOnly = True
        pub_SetButtons2(Me, False, False, False)
        TxtIn.Focus()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        If Not Fun_App10.CheckCloseDate(ComboC11.SelectedValue & "", TxtC01.Text, msg, "") Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        myDataFlag = 2
        ShowGrid()
        pub_LockInputs(Me, False) : TxtA01.ReadOnly = True : TxtC03.ReadOnly = True : ComboC11.Enabled = False
        pub_SetButtons2(Me, False, False, False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>Saves the issue in one transaction, kept under its BOM order (C21 TBB163, C22): an edit first gives back the old stock (fun_BOM取消領料處理), the header and
    ''' lines (and their lots) are written under the number, then the stock is taken (fun_BOM領料處理).</summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        Dim msg As String = ChackFun.ChackDay(TxtC01.Text, "日期", True) & ChackFun.ChackData(TxtC07.Text, "備註", 255, False)
        If TxtC02.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA007 where A01=?", TxtC02.Text.Trim) = "" Then msg &= fw("員工代號不存在!!")
        Dim lines As DataRow() = mydt2.Select("C02<>''")
        If lines.Length = 0 Then msg &= fw("請輸入商品")
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        SamMoney()
        Dim no As String = TxtA01.Text.Trim, wh As String = ComboC11.SelectedValue & ""
        Dim usage As String = If(rb1.Checked, "1", If(rb2.Checked, "2", "3"))
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            Dim created As String = CDays(), creator As String = PubLoginID, order As String = ""
            If myDataFlag = 2 Then
                Dim old As DataTable = SqlTableP(AdoConn1, "select C01,C12,C14,C22 from TBB018 where A01=?", no)
                created = old.Rows(0)("C12") & "" : creator = old.Rows(0)("C14") & "" : order = old.Rows(0)("C22") & ""
                If Not fun_BOM取消領料處理(AdoConn1, no, wh, old.Rows(0)("C01") & "", msg) Then Err.Description = msg : Err.Raise(1)
            Else
                no = NumberMY(AdoConn1, "TBB018", "A01", TxtC01.Text, False)
            End If
            SqlExecP(AdoConn1, "insert into TBB018 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22) values (?,?,?,?,?,'','','',?,?,?,?,?,?,?,?,?,'','','','',0,'TBB163',?)",
                     no, ComboA02.SelectedValue & "", TxtC01.Text, TxtC02.Text.Trim, CDBL_X(TxtC03.Text), TxtC07.Text, usage, If(CheckC09.Checked, "Y", "0"), TxtC10.Text, wh,
                     created, CDays(), creator, PubLoginID, order)
            Dim i As Integer = 0
            For Each r As DataRow In lines
                i += 1
                SqlExecP(AdoConn1, "insert into TBB019 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,?,?,?,?,?,?,?,?,?)",
                         no, ComboA02.SelectedValue & "", i, r("C01") & "", r("C02") & "", r("C03") & "", CDBL_X(r("C04")), CDBL_X(r("C05")), CDBL_X(r("C06")), r("C07") & "", r("C08") & "")
                SqlExecP(AdoConn1, "insert into TBB019GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,?,?,?,0,'','','')",
                         no, ComboA02.SelectedValue & "", i, r("C02") & "", wh, r("批號") & "", r("有效日") & "", r("GS3") & "", r("GS4") & "", CDBL_X(r("C04")))
            Next
            If Not fun_BOM領料處理(AdoConn1, no, wh, TxtC01.Text, msg) Then Err.Description = msg : Err.Raise(1)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        myDataFlag = 0
        mydt1.Clear()
        mydt1.Merge(SqlTableP(AdoConn1, "select * from TBB018 where A01=?", no))
        myRS.ResetBindings(False) : myRS.Position = mydt1.Rows.Count - 1
        subShowData()
        pub_LockInputs(Me, True)
        pub_SetButtons2(Me, True, True, False)
    End Sub

    ''' <summary>Deletes the issue after asking: its stock is given back and its expense entries, lots, lines and header go (fun_BOM取消領料處理).</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1222", ""), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        Dim msg As String = ""
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If Not fun_BOM取消領料處理(AdoConn1, TxtA01.Text.Trim, ComboC11.SelectedValue & "", TxtC01.Text, msg) Then Err.Description = msg : Err.Raise(1)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        End Try
        myRS.RemoveCurrent()
        subShowData()
    End Sub

    ''' <summary>列印出庫單: the issue on its Excel template (TBB018).</summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As String = "", t As String = "", show As Boolean = False, msg As String = ""
        If Not fun_Exceldefprn2_Npoi("TBB018", TxtA01.Text.Trim, True, f, t, show, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>出庫用途 (C08) 1 報廢, 2 消耗, 3 其他用途: the one chosen is drawn dark red, the others black, as the designer draws 報廢.</summary>
    Private Sub rb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged, rb3.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        rb.ForeColor = If(rb.Checked, Color.DarkRed, Color.Black)
    End Sub

    ''' <summary>備註: the issue's note (TxtC07, TBB018 C07), changed in the message screen outside of editing, as the receipts' note link; saved at once.</summary>
    Private Sub LKC09_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC09.LinkClicked
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        frmMessage.EditDocumentNote(Me, TxtC07, myRS, "TBB018", "C07", TxtA01.Text, ComboA02.SelectedValue & "")
    End Sub

End Class
