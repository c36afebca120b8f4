Partial Public Class frmPurchaseProposal

    Private Sub frmPurchaseProposal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt.Dispose() : mydt2.Dispose() : mydt_d.Dispose() : mydt_Insert.Dispose() : tb1.Dispose()
    End Sub

    Private Sub frmPurchaseProposal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView4_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView4.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Item pictures of the page are read once, on its first scroll.</summary>
    Private Sub DataGridView4_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView4.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView4, mydt_d, GzG2Image, PuImageHight, "A01")
        lblimg.Visible = False
        load_pic_x += 1
    End Sub

    ''' <summary>Ticks (or clears) every suggestion of the page.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For Each r As DataRow In mydt_d.Rows
            r(GzCK) = IIf(CheckBox1.Checked, 1, 0)
        Next
        For Each gr As DataGridViewRow In DataGridView4.Rows
            gr.DefaultCellStyle.ForeColor = IIf(CheckBox1.Checked, Color.Navy, Color.Black)
            gr.DefaultCellStyle.SelectionForeColor = gr.DefaultCellStyle.ForeColor
        Next
    End Sub

    ''' <summary>Picks the supplier the suggestions are limited to.</summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        Dim aRet() As String = Nothing, aWhere() As String = Nothing
        If frmSupplierQuest.gHelp(LanguageText("1298", ""), " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 ",
                                  New String() {"", fw("代碼"), fw("名稱"), fw("簡稱")}, New Double() {0, 1, 1, 1}, aRet, aWhere, "A", False) Then
            TxtC02.Text = aRet(1) : lblC02.Text = aRet(3)
        End If
    End Sub

    ''' <summary>A supplier code typed by hand drops the name of the one picked before.</summary>
    Private Sub TxtC02_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC02.KeyUp
        lblC02.Text = ""
    End Sub

    ''' <summary>轉採購單: the panel for the buyer, date and location of the purchase orders to make.</summary>
    Private Sub btnToPruchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnToPruchase.Click
        If mydt_Insert.Rows.Count = 0 Then Exit Sub
        TxtC08.Text = Pub鎖定員工碼.Trim : LabC08.Text = Pub鎖定員工姓名.Trim
        If Pub不鎖定員工 = False Then TxtC08.Enabled = False : TxtC08.BackColor = LockColor
        If TextBoxday.Text.Trim = "" Then TextBoxday.Text = Cdays()
        pan轉採購單.Left = Me.Width / 3 : pan轉採購單.Top = DataGridView4.Top
        pan轉採購單.Visible = True : pan轉採購單.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        pan轉採購單.Visible = False
    End Sub

    ''' <summary>
    ''' Makes one purchase order per supplier from the ticked suggestions (their suggested quantity at
    ''' their purchase price), in one transaction, and lists the new order numbers.
    ''' </summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        If TxtC08.Text.Trim = "" Then MsgBox_fw("請使用滑鼠左鍵點二下" & vbCrLf2 & "選取相關採購人員。") : Exit Sub
        pan轉採購單.Enabled = False
        Application.DoEvents()
        Dim strMsg As String = "", nos As String = ""
        Try
            mydtdTomydtInsert()
            Dim dt As New DataTable
            dt.Columns.Add("A01", GetType(String)) : dt.Columns.Add("C01", GetType(Double))
            dt.Columns.Add("C02", GetType(String)) : dt.Columns.Add("C03", GetType(Double))
            For Each r As DataRow In mydt_Insert.Rows
                If CINT_X(r(GzCK)) <> 1 OrElse CDBL_X(r(Gz建議採購量)) <= 0 Then Continue For
                If Trim(r(Gz廠商代碼) & "") = "" Then
                    Err.Description = fw("商品:") & r(GzA01) & vbCrLf2 & fw(" 未輸入進貨廠商，無法轉採購單。")
                    Err.Raise(1)
                End If
                dt.Rows.Add(Trim(r(GzA01) & ""), CDBL_X(r(Gz建議採購量)), Trim(r(Gz廠商代碼) & ""), CDBL_X(r(Gz進貨價)))
            Next
            If dt.Rows.Count = 0 Then
                Err.Description = fw("沒有勾選建議採購量大於零的商品" & vbCrLf2 & "無法產生採購單。")
                Err.Raise(1)
            End If
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                If Not fun_AD_PurMinSupp(AdoConn1, TxtC08.Text.Trim, TextBoxday.Text, ComboC09.SelectedValue & "", dt, "【採購建議】", nos, strMsg) Then
                    Err.Description = strMsg
                    Err.Raise(1)
                End If
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = ex.Message
                Err.Raise(1)
            End Try
            nos = nos.Replace("N", "").Replace("'", "")
            MsgBox_fw(fw("執行成功，已產生 ") & nos.Split(","c).Length & fw(" 張採購單:") & vbCrLf2 & nos.Replace(",", strNewLine))
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            pan轉採購單.Enabled = True
            pan轉採購單.Visible = False
        End Try
    End Sub

    ''' <summary>Prints the suggestions: the grid goes out to Excel.</summary>
    Private Sub toolPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolPrn.Click
        If DataGridView4.RowCount = 0 Then Exit Sub
        SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView4, False, 0)
    End Sub

    Private Sub frmPurchaseProposal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Fun_frmAuto.SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    ''' <summary>After each binding (a page, a sort) the ticked rows are coloured again.</summary>
    Private Sub DataGridView4_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView4.DataBindingComplete
        showGd()
    End Sub

    ''' <summary>A right click on a row opens that item (frmItem reads pubA01 from this owner).</summary>
    Private Sub DataGridView4_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView4.CellMouseClick
        If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse (DataGridView4(2, e.RowIndex).Value & "") = "" Then Exit Sub
        pubA01 = DataGridView4(2, e.RowIndex).Value & ""
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The warehouses (all, or one), the store the purchase orders go to and the item categories, the rights of screen 1071;
    ''' opened for one item (pubA01, from frmItem) the suggestion of that item is asked for at once.
    ''' </summary>
    Private Sub frmPurchaseProposal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            btnToPruchase.Enabled = pub_add1 : toolPrn.Enabled = pub_qry1
            ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "AddSpace", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboC09, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC09.SelectedValue = PuWarehouse
            ComboLists(ComboC04, "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01", "AddSpace", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            If (pubA01 & "").Trim <> "" Then TxtC01.Text = pubA01.Trim : btnQry_Click(btnQry, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub TxtC01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC01.KeyPress
        If e.KeyChar = Chr(13) Then btnQry_Click(btnQry, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' 查詢: the items kept under purchase suggestion (TBA011 C48 "Y") of the keyword (code or name), category and supplier
    ''' asked, at the chosen warehouse (blank = all): stock (TBB005), still to come from purchase orders (TBB023 C03-C06 of open
    ''' TBB022), still to ship on customer orders (TBB011L of TBB009L C45 "1", their first and last order date), the last 12
    ''' months' sales (TBB011) and the first of their suppliers (TBA006Item). An item whose available stock (stock + to come -
    ''' to ship) is at or below its reorder point (C37) is suggested what brings it up to its safety stock (C36), at least up
    ''' to the reorder point; the grid columns follow the Gz constants.
    ''' </summary>
    Private Sub btnQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQry.Click
        sub_FormLoadMose(True)
        Try
            str紀錄_WH = Trim(ComboWarehouse.SelectedValue & "")
            Dim w As String = "", v As New List(Of Object)
            If TxtC01.Text.Trim <> "" Then w &= " and (a.A01 like ? or a.C01 like ?)" : v.Add("%" & TxtC01.Text.Trim & "%") : v.Add("%" & TxtC01.Text.Trim & "%")
            Dim types As String() = If((TxtType.Tag & "").Trim <> "", (TxtType.Tag & "").Split(","c).Select(Function(x) x.Trim.Trim("'"c)).ToArray,
                                       If(Trim(ComboC04.SelectedValue & "") <> "", {Trim(ComboC04.SelectedValue & "")}, New String() {}))
            If types.Length > 0 Then w &= " and a.C04 in (" & String.Join(",", types.Select(Function(x) "?")) & ")" : v.AddRange(types)
            If TxtC02.Text.Trim <> "" Then w &= " and a.A01 in (select A02 from TBA006Item where A01=?)" : v.Add(TxtC02.Text.Trim)
            Dim items As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C36,a.C37,a.C05," & Ft_IIF_Isnull("k.C01", "''") & " as Unit from TBA011 a left join TBA105 k on a.C07=k.A01 where a.C48='Y'" & w & " order by a.A01", v.ToArray)
            Dim wh As String = If(str紀錄_WH = "", "", " and s.{0}=?")
            Dim p As Object() = If(str紀錄_WH = "", New Object() {}, New Object() {str紀錄_WH})
            Dim stock As DataTable = SqlP_Table(AdoConn1, "select s.A01,sum(s.C01) from TBB005 s where 1=1" & String.Format(wh, "A03") & " group by s.A01", p)
            Dim pur As DataTable = SqlP_Table(AdoConn1, "select b.C01,sum(b.C03-b.C06) from TBB022 s inner join TBB023 b on s.A01=b.A01 where s.C06<>'Y' and b.C03>b.C06" & String.Format(wh, "C09") & " group by b.C01", p)
            Dim ord As DataTable = SqlP_Table(AdoConn1, "select b.C01,sum(b.C02),min(s.C01),max(s.C01) from TBB009L s inner join TBB011L b on s.A01=b.A01 where s.C45='1'" & String.Format(wh, "C63") & " group by b.C01", p)
            Dim month1 As Date = DateAdd(DateInterval.Month, -11, CDate(Strings.Left(CDays(), 7) & "/01"))
            Dim sold As DataTable = SqlP_Table(AdoConn1, "select b.C01,left(s.C01,7),sum(b.C02) from TBB009 s inner join TBB011 b on s.A01=b.A01 where s.C01>=?" & String.Format(wh, "C43") & " group by b.C01,left(s.C01,7)",
                                                New Object() {FormatDay(month1, "yyyy/MM/dd")}.Concat(p).ToArray)
            Dim sup As DataTable = SqlP_Table(AdoConn1, "select t.A02,min(t.A01),count(*) from TBA006Item t group by t.A02")
            Dim Look = Function(dt As DataTable, key As Object, col As Integer) As Object
                           Dim r As DataRow = dt.AsEnumerable.FirstOrDefault(Function(x) Trim(x(0) & "") = Trim(key & ""))
                           Return If(r Is Nothing, Nothing, r(col))
                       End Function
            mydt = New DataTable
            mydt.Columns.Add("CK", GetType(Integer)) : mydt.Columns.Add("G2Image", GetType(Image))
            For Each c As String In {"A01", "C01"} : mydt.Columns.Add(c, GetType(String)) : Next
            For Each c As String In {"安全存量", "補貨點", "庫存數", "採購數", "訂單數", "扣訂單"} : mydt.Columns.Add(c, GetType(Double)) : Next
            mydt.Columns.Add("進貨廠商", GetType(String)) : mydt.Columns.Add("進貨價", GetType(Double)) : mydt.Columns.Add("建議採購量", GetType(Double))
            mydt.Columns.Add("單位", GetType(String))
            For Each c As String In {"供應商量", "庫存可用", "平均值", "銷售總數"} : mydt.Columns.Add(c, GetType(Double)) : Next
            For m As Integer = 0 To 11 : mydt.Columns.Add(FormatDay(DateAdd(DateInterval.Month, m, month1), "yyyy/MM"), GetType(Double)) : Next
            For Each c As String In {"廠商代碼", "庫別", "最早缺貨日", "最近缺貨日"} : mydt.Columns.Add(c, GetType(String)) : Next
            mydt.Columns.Add("已缺貨天數", GetType(Integer)) : mydt.Columns.Add("項次", GetType(Integer))
            For Each it As DataRow In items.Rows
                Dim r As DataRow = mydt.NewRow
                Dim code As String = Trim(it("A01") & "")
                r(GzCK) = 0 : r(GzA01) = code : r(GzC01) = Trim(it("C01") & "")
                r(Gz安全存量) = CDBL_X(it("C36")) : r(Gz補貨點) = CDBL_X(it("C37"))
                r(Gz庫存數) = CDBL_X(Look(stock, code, 1)) : r(Gz採購數) = CDBL_X(Look(pur, code, 1)) : r(Gz訂單數) = CDBL_X(Look(ord, code, 1))
                r(Gz扣訂單) = r(Gz庫存數) - r(Gz訂單數)
                r(Gz庫存可用) = r(Gz扣訂單) + r(Gz採購數)
                If r(Gz庫存可用) > r(Gz補貨點) Then Continue For
                r(Gz建議採購量) = Math.Max(r(Gz安全存量), r(Gz補貨點)) - r(Gz庫存可用)
                If r(Gz建議採購量) <= 0 Then Continue For
                r(Gz廠商代碼) = Trim(Look(sup, code, 1) & "") : r(Gz供應商量) = CDBL_X(Look(sup, code, 2))
                r(Gz進貨廠商) = If(r(Gz廠商代碼) = "", "", SqlP_Get(AdoConn1, "select C01 from TBA006 where A01=?", r(Gz廠商代碼)))
                Dim price As String = If(r(Gz廠商代碼) = "", "", SqlP_Get(AdoConn1, "select C01 from TBA006Item where A01=? and A02=?", r(Gz廠商代碼), code))
                r(Gz進貨價) = If(CDBL_X(price) <> 0, CDBL_X(price), CDBL_X(it("C05")))
                r(Gz單位) = Trim(it("Unit") & "") : r("庫別") = str紀錄_WH
                Dim total As Double = 0
                For m As Integer = 0 To 11
                    Dim ym As String = mydt.Columns(Gz1s + m).ColumnName
                    Dim q As Double = sold.AsEnumerable.Where(Function(x) Trim(x(0) & "") = code AndAlso Trim(x(1) & "") = ym).Sum(Function(x) CDBL_X(x(2)))
                    r(Gz1s + m) = q : total += q
                Next
                r(Gz銷售總數) = total : r(Gz平均值) = Math.Round(total / 12, 2)
                r(Gz最早缺貨日) = Trim(Look(ord, code, 2) & "") : r(Gz最近缺貨日) = Trim(Look(ord, code, 3) & "")
                r(Gz已缺貨天數) = If(r(Gz扣訂單) < 0 AndAlso r(Gz最早缺貨日) <> "", CInt(DateDiff(DateInterval.Day, CDate(r(Gz最早缺貨日)), CDate(CDays()))), 0)
                r(Gz項次) = mydt.Rows.Count + 1
                mydt.Rows.Add(r)
            Next
            Labelcount.Text = fw("共 ") & mydt.Rows.Count & fw(" 筆")
            load_pic_x = 0
            ShowGrid(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

End Class
