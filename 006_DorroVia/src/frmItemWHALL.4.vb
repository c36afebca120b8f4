' Manages one item's stock, spec-price and customer-price rows through the shared AdoConn1
' connection and the form-level tables mydt2, mydt3 and mydt4. ShowGridX builds a per-site stock
' query and binds it to DataGridViewX. sub2 stages mydt2's spec prices in a temporary table and
' merges them into TBA011WH in one transaction. sub1 deletes the checked mydt3 rows through subDel
' in one transaction, then reloads with ShowGrid0. Button1 hides the form, passes a changed price
' back to its owner when BO_MONEY is set, and saves each combo value only when it differs from its
' cached Pu field.
Partial Public Class frmItemWHALL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two queries. The first lists the sites that have a TBB005 row for the item in TxtA01,
    ''' skipping TBA106 rows whose C08 is 'Y'. The second reads TBA011 and adds one computed column
    ''' per site. Example: sites S1 and S2 give the columns code, name, price, CS1, CS2 and a total.
    ''' </summary>
    Private Sub ShowGridX()
        Dim item_parent As String = ""
        ' item_parent is passed to find_monther_pro and then used as the name filter in the WHERE
        ' clause.
        find_monther_pro(Me.TxtC01.Text, item_parent)


        Dim intW As Int16 = 0
        Dim OkX As Boolean = False
        Dim ds As New DataTable
        Dim StrSQL As String = ""
        Try
            ds.Clear()

            ' Single quotes in the item code are doubled so the value cannot end the SQL literal
            ' early.
            StrSQL = " SELECT a.A03 as 據點代碼,b.C01 as 據點名稱 from TBB005 a inner join TBA106 b on a.A03 = b.A01 where a.A01='" & Me.TxtA01.Text.Replace("'", "''") & "' and b.C08 <> 'Y'"
            AdoConn1.objCmd.CommandText = StrSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(ds)

            '複層表開始
            mydt4.Clear()
            ' The columns are cleared as well as the rows because the column set depends on how
            ' many sites the item has. Without this, columns from a previously shown item would
            ' remain.
            mydt4.Columns.Clear()
            StrSQL = " SELECT RTRIM(a.A01) as 商品代碼,a.C01 as 商品名稱,a.C09 as 售價,"
            For rr As Integer = 0 To ds.Rows.Count - 1
                ' Each site gets a correlated TBB005 subquery, wrapped by Ft_IIF_Isnull with "0"
                ' as the default. Its alias is "C" plus the site code with spaces removed, passed
                ' through CleanInput. Every piece ends with a comma, which the branch below deals
                ' with.
                StrSQL = StrSQL & " " & Ft_IIF_Isnull("(select x.C01 from TBB005 x where x.A01=a.A01 and x.A03 ='" & ds.Rows(rr).Item("據點代碼").ToString.Trim.Replace("'", "''") & "' )", "0") & "  as " & CleanInput("C" & ds.Rows(rr).Item("據點代碼").ToString.Trim.Replace(" ", "")) & ","
            Next
            ' Handles the trailing comma. With one site, the comma is removed and the fw result is
            ' appended. With no sites, only the comma after the price column is removed. With two
            ' or more, a summed total column follows the comma.
            If ds.Rows.Count = 1 Then
                StrSQL = StrSQL.Remove(StrSQL.Length - 1, 1) & fw("庫存")
            ElseIf ds.Rows.Count = 0 Then
                StrSQL = StrSQL.Remove(StrSQL.Length - 1, 1)
            Else
                StrSQL = StrSQL & " " & Ft_IIF_Isnull("(select SUM(x.C01) from TBB005 x where x.A01=a.A01 )", "0") & " as " & "全庫存"
            End If

            StrSQL = StrSQL & " From TBA011 a"
            ' Ft_Like_OR2 builds the match over both a.A01 and a.C01 from item_parent, and the
            ' rows are ordered by C44.
            StrSQL = StrSQL & " where " & Ft_Like_OR2("a.A01", "a.C01", item_parent)
            StrSQL = StrSQL & " order by a.C44"
            AdoConn1.objCmd.CommandText = StrSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt4)

            DataGridViewX.DataSource = mydt4

            With DataGridViewX
                For a = 0 To ds.Rows.Count - 1
                    ' Site columns start at index 3 after code, name and price. The first query's
                    ' rows come in the same order as the loop that built them, so row a names
                    ' column a+3. With three sites, indexes 3 to 5 are sites and 6 is the total.
                    .Columns(a + 3).HeaderText = CleanInput(ds.Rows(a).Item("據點名稱").ToString.Trim.Replace(" ", ""))
                Next
                fw_gridhand(DataGridViewX)
                .RowHeadersWidth = 25
                ' Sorting is turned off on every column. Columns 0 and 1 stay text, and column 1
                ' gets a new header. Every other column, the site and total columns, gets
                ' PubNumericGrid formatting and centering.
                For intW = 0 To .ColumnCount - 1
                    If intW = 0 Or intW = 1 Then
                        If intW = 1 Then
                            .Columns(intW).HeaderText = fw("規格名稱(請用符號 _ 區分規格)")
                        End If
                        .Columns(intW).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(intW).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    Else
                        .Columns(intW).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(intW).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                        .Columns(intW).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(intW).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                Next
            End With
            ' show_tap runs only when both queries and the binding succeeded, since any exception
            ' jumps past it to the Catch.
            show_tap()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs on success or failure, so the site table is always released and the grid always
            ' regains both scrollbars.
            ds.Dispose()
            DataGridViewX.ScrollBars = ScrollBars.Both
        End Try
    End Sub
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>
    ''' The empty handler takes over the grid's data errors, so the default error dialog is not
    ''' shown when a cell value cannot be converted.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Same as DataGridView1: bad cell values are ignored silently instead of raising the default
    ''' dialog.
    ''' </summary>
    Private Sub DataGridView0_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView0.DataError

    End Sub
    ''' <summary>
    ''' Collects every statement in STR1 and sends the batch once through Exec_SqlMSAC inside a
    ''' transaction. The batch copies TBA011WH's structure into an empty temporary table (WHERE 1=0
    ''' gives no rows), inserts one row per mydt2 row, updates matching rows, inserts the unmatched
    ''' ones, drops the temporary table, and stamps TBA011 with time and user.
    ''' </summary>
    Private Sub sub2(item_id As String)
        Dim errText As String = ""
        Dim strSQL As String = ""
        Dim STR1 As New System.Text.StringBuilder
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                STR1.Clear() : strSQL = ""
                strSQL = String.Format(" Select * into {0} from TBA011WH where 1=0", Ft_TableTemp("TBA011WH20161130")) : STR1.AppendLine(strSQL) '先開一個暫存檔，在塞資料

                Dim X_MonetNum As Double = 0
                For S As Integer = 0 To mydt2.Rows.Count - 1
                    ' Label14 shows the total and Label11 the 1-based current row, refreshed at
                    ' once so progress shows during the loop.
                    Label14.Text = mydt2.Rows.Count : Label14.Refresh()
                    Label11.Text = S + 1 : Label11.Refresh()
                    If CDBL_X(mydt2.Rows(S).Item("C01").ToString) > X_MonetNum Then X_MonetNum = CDBL_X(mydt2.Rows(S).Item("C01").ToString)

                    ' errText builds up across rows, so the first row that fails ChackNumeric
                    ' raises at once. The inner Catch then rolls back. Nothing has reached the
                    ' database yet, because the batch only runs after the loop.
                    errText = errText & ChackNumeric(mydt2.Rows(S).Item("C01").ToString.Trim, mydt2.Rows(S).Item("A02N").ToString.Trim & "售價", 12, False)
                    If errText.Trim <> "" Then
                        Err.Description = errText
                        Err.Raise(1)
                    End If

                    '將最新的資料寫入暫存檔
                    strSQL = String.Format(" Insert into {0} (A01,A02,C01,C02,C03,C04,C05) Values (", Ft_TableTemp("TBA011WH20161130"))
                    strSQL = strSQL & String.Format("{0},", SqlInsert(Trim(item_id), False)) '品號
                    strSQL = strSQL & String.Format("{0},", SqlInsert(Trim(mydt2.Rows(S).Item("A02") & ""), False)) '規格
                    ' Price is passed with the True flag, C02 and C03 are fixed at "0" with True,
                    ' and C04 is an empty string with False.
                    strSQL = strSQL & String.Format("{0},", SqlInsert(Trim(mydt2.Rows(S).Item("C01") & ""), True))
                    strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                    strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                    strSQL = strSQL & String.Format("{0},", SqlInsert("", False))
                    strSQL = strSQL & String.Format("{0})", SqlInsert(Trim(mydt2.Rows(S).Item("C05") & ""), False))
                    STR1.AppendLine(strSQL)
                Next
                '更新資料
                strSQL = Ft_Update_Join("TBA011WH", Ft_TableTemp("TBA011WH20161130"), "a.C01=b.C01,a.C05=b.C05", "a.A01=b.A01 and a.A02=b.A02")
                STR1.AppendLine(strSQL)
                '新增資料
                strSQL = " Insert into TBA011WH "
                strSQL = strSQL & String.Format(" select a.* from {0} a ", Ft_TableTemp("TBA011WH20161130"))
                strSQL = strSQL & " left join TBA011WH b on a.A01=b.A01 and a.A02=b.A02"
                strSQL = strSQL & " where b.A01 Is null"
                STR1.AppendLine(strSQL)
                '刪除暫存檔
                strSQL = String.Format(" Drop Table {0}", Ft_TableTemp("TBA011WH20161130")) : STR1.AppendLine(strSQL)
                strSQL = " Update TBA011 Set "
                ' C67 and C68 record dayHms and PubLoginID on the item's TBA011 row in the same
                ' transaction.
                strSQL = strSQL & String.Format("C67={0},", SqlInsert(dayHms, False))
                strSQL = strSQL & String.Format("C68={0}", SqlInsert(PubLoginID, False))
                strSQL = strSQL & String.Format(" where A01={0}", SqlInsert(item_id, False))
                STR1.AppendLine(strSQL)

                Exec_SqlMSAC(AdoConn1, STR1, False, Nothing, Nothing)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Rolls back the whole batch, then raises again so the outer Catch reports the
                ' error through ShowMsg.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex -1 is the header row, so header clicks and an empty grid are ignored.
        If e.RowIndex >= 0 AndAlso DataGridView1.Rows.Count > 0 Then
            If DataGridView1.Item(ColC05, e.RowIndex).Value & "" <> "" Then
                ' Only the ColC05 cell, and only when it is not blank, passes its value to GetWeb.
                If e.ColumnIndex = ColC05 Then '查貨態
                    GetWeb(DataGridView1.Rows(e.RowIndex).Cells(ColC05).Value, False)
                End If
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disables itself first, so the message label is hidden once per enabling.
        Timer1.Enabled = False
        Labelmsg3.Visible = False
        Labelmsg3.Refresh()
    End Sub

    Private Sub TxtMoney_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMoney.KeyUp
        ' While allow1 is set and the box is editable, each keystroke writes the rounded TxtMoney
        ' value into ColC01 of every mydt2 row.
        If allow1 And TxtMoney.Enabled And TxtMoney.ReadOnly = False Then
            Dim i As Int32 = 0
            For i = 0 To mydt2.Rows.Count - 1
                mydt2.Rows(i).Item(ColC01) = FormatRound(CDBL_X(TxtMoney.Text), True, False)
            Next
        End If
        ' Set on every key-up, even when the guard above is false. Button1 reads this flag to
        ' decide whether to notify the owner.
        Me.BO_MONEY = True '明顯表示要改資料
    End Sub

    ''' <summary>
    ''' Unlike the KeyUp handler, this copies the raw text without rounding, and only into rows
    ''' whose ColA01 is not blank.
    ''' </summary>
    Private Sub LinkLabC09_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        For i As Int32 = 0 To mydt2.Rows.Count - 1
            If Trim(mydt2.Rows(i).Item(ColA01)) <> "" Then
                mydt2.Rows(i).Item(ColC01) = TxtMoney.Text
            End If
        Next
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form is hidden rather than closed, so its tables and cached Pu values survive for
        ' the next time it is shown.
        Me.Hide()
        If Not Me.Owner Is Nothing Then
            ' The owner is identified by form name. frmItemMain gets reload1 and its timer
            ' started. frmItem gets C06 and C09 copied only when it shows the same item code.
            If Me.Owner.Name = "frmItemMain" Then
                If BO_MONEY Then
                    CType(Me.Owner, frmItemMain).reload1 = True : CType(Me.Owner, frmItemMain).Timer1.Enabled = True
                End If
            ElseIf Me.Owner.Name = "frmItem" Then
                If BO_MONEY Then
                    If CType(Me.Owner, frmItem).TxtA01.Text.Trim = Me.TxtA01.Text.Trim Then
                        CType(Me.Owner, frmItem).TxtC06.Text = Me.TxtMoney_STAFF.Text.Trim
                        CType(Me.Owner, frmItem).TxtC09.Text = Me.TxtMoney.Text.Trim
                    End If
                End If
            End If
        End If
        ' Cleared after the owner is notified, so the next hide reports a change only if the price
        ' is edited again.
        BO_MONEY = False
        If Not ComboC52.SelectedValue Is Nothing Then
            ' Each combo is saved only when its value differs from the cached Pu field. The cache
            ' is then updated, so hiding the form again does not write the value twice.
            If PuC52 <> ComboC52.SelectedValue.ToString.Trim Then '台幣美金同步修改
                UpTBA001("C52", ComboC52.SelectedValue.ToString.Trim, False)
                PuC52 = ComboC52.SelectedValue.ToString.Trim
            End If
        End If
        If Not ComboC141.SelectedValue Is Nothing Then
            If PuC141 <> ComboC141.SelectedValue.ToString.Trim Then
                UpTBA001WH("C141", ComboC141.SelectedValue.ToString.Trim, False, "", True)
                PuC141 = ComboC141.SelectedValue.ToString.Trim
            End If
        End If
        ' When C141 is "B", C110 is also set to "B" if it is not already, keeping the two fields
        ' paired.
        If PuC141 = "B" And PuC110 <> "B" Then
            UpTBA001WH("C110", "B", False, "", True)
            PuC110 = "B"
        End If
        If Not ComboC712.SelectedValue Is Nothing Then
            If PuC712 <> ComboC712.SelectedValue.ToString.Trim Then
                UpTBA001("C712", ComboC712.SelectedValue.ToString.Trim, False)
                PuC712 = ComboC712.SelectedValue.ToString.Trim
            End If
        End If
        If Not ComboC703.SelectedValue Is Nothing Then
            If PuC703 <> ComboC703.SelectedValue.ToString.Trim Then
                UpTBA001("C703", ComboC703.SelectedValue.ToString.Trim, False)
                PuC703 = ComboC703.SelectedValue.ToString.Trim
            End If
        End If
        If Not ComboC715.SelectedValue Is Nothing Then
            If PuC715 <> ComboC715.SelectedValue.ToString.Trim Then
                UpTBA001("C715", ComboC715.SelectedValue.ToString.Trim, False)
                PuC715 = ComboC715.SelectedValue.ToString.Trim
            End If
        End If

        If Not ComboC791.SelectedValue Is Nothing Then
            If PuC791 <> ComboC791.SelectedValue.ToString.Trim Then
                UpTBA001M("C791", ComboC791.SelectedValue.ToString.Trim, False)
                PuC791 = ComboC791.SelectedValue.ToString.Trim
            End If
        End If
        ' C777 is compared only while TabPage3 is attached to a parent, that is, while the tab is
        ' part of the form.
        If Not TabPage3.Parent Is Nothing Then
            If PuC777 <> ComboC777.SelectedValue.ToString.Trim Then
                UpTBA001M("C777", ComboC777.SelectedValue.ToString.Trim, False)
                PuC777 = ComboC777.SelectedValue.ToString.Trim
            End If
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim ZtrReturn As String = ""
        Dim frmX As New frmItemWHInput
        ' The input form shows the current price. If gHelp returns true, ZtrReturn is written into
        ' C01 of every mydt2 row. The input form is closed and disposed whichever way it returns.
        frmX.LinkLabC09.Text = fw("代入售價:") & TxtMoney.Text
        frmX.Label1.Text = TxtMoney.Text
        frmX.Owner = Me
        If frmX.gHelp(ZtrReturn) Then
            For N As Int32 = 0 To mydt2.Rows.Count - 1
                mydt2.Rows(N).Item("C01") = ZtrReturn
            Next
        End If
        frmX.Close()
        frmX.Dispose()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Calls GetWeb once for each grid row whose ColC05 is not blank.
        For i As Int32 = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Item(ColC05, i).Value & "" <> "" Then
                GetWeb(DataGridView1.Rows(i).Cells(ColC05).Value, False)
            End If
        Next
    End Sub

    Private Sub ButtonUP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUP1.Click
        ' EndEdit pushes a pending cell edit into the bound data before update_form reads it.
        DataGridView1.EndEdit() '結束編輯
        If DataGridView1.RowCount <> 0 Then
            update_form("WH", False, O_TB)
            ' After the update, the last-editor label is refreshed for this item.
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "13WH", TxtA01.Text.Trim, "")
        End If

    End Sub
    Private Sub ButtonUP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUP2.Click
        DataGridView1.EndEdit() '結束編輯
        If DataGridView1.RowCount <> 0 Then
            ' Switches to TabPage1 with Labeltag set to "WH", and paints column 0 of every
            ' DataGridViewX row in LockColor to mark it as not editable.
            DataGridViewX.Size = New Size(760, 495)
            Labeltag.Text = "WH"
            TabControl4.SelectedTab = TabPage1
            For X As Integer = 0 To Me.DataGridViewX.RowCount - 1
                DataGridViewX.Item(0, X).Style.BackColor = LockColor
                DataGridViewX.Item(0, X).Style.SelectionBackColor = LockColor
            Next
        End If

    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim frm As New frmPhraseAll
        frm.Owner = Me
        frm.ShowDialog()
    End Sub
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Dim frm As New frmCusomerSalesOff
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub TxtA01_DoubleClick(sender As Object, e As EventArgs) Handles TxtA01.DoubleClick
        Dim qryStr() As String = Nothing      '抓到的sql
        Dim searchStr() As String = Nothing   'sql裡要篩選的字串
        Dim oktmp As Boolean = False     ' 是否回傳
        Dim mydt5 As New DataTable
        ' itemqryhead opens the item lookup. oktmp comes back true when a row was chosen, and
        ' qryStr(1) holds the chosen item code.
        itemqryhead(qryStr, searchStr, oktmp, mydt5, Me, "", "", False)
        If oktmp Then
            TxtA01.Text = Trim(qryStr(1))
            Dim ds As New DataTable
            If Fun_GetData(AdoConn1, " select C01,C04,C09,C06 From TBA011 Where A01=" & SqlInsert(qryStr(1), False) & "", ds, False) Then
                ' The first returned row fills name, price, staff price and the C04 combo. Both
                ' prices go through FormatRound.
                TxtC01.Text = ds.Rows(0).Item("C01").ToString
                TxtMoney.Text = FormatRound(ds.Rows(0).Item("C09").ToString, False, False)
                TxtMoney_STAFF.Text = FormatRound(ds.Rows(0).Item("C06").ToString, False, False)
                ComboC04.SelectedValue = ds.Rows(0).Item("C04").ToString.Trim

            End If
            '先不抓資料
            SHOWDATA(TabControl4.SelectedIndex, False, True)
        End If
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Dim frm As New frmCusomerSalesOffAdd
        frm.Owner = Me
        frm.rbA03C.Visible = False : frm.rbA03D.Visible = False
        frm.ShowDialog()
        '+++++++++++要砍了資料重抓。(開頭)
        ShowGrid0()  '呼叫 顯示全部資料 function
        '+++++++++++要砍了資料重抓。(結尾)
        If mydt3.Rows.Count > 0 Then
            ' Checking the box runs CheckedChanged, which marks every reloaded row as selected.
            CheckBox1.Checked = True
        End If

    End Sub

    Private Sub DataGridView0_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView0.CellContentClick
        If DataGridView0.RowCount > 0 Then
            If DataGridView0.CurrentCell.RowIndex >= 0 Then 'Grid裡的物件
                ' EndEdit commits the checkbox click into mydt3 before its value is read below.
                DataGridView0.EndEdit()  '結束編輯

                Select Case e.ColumnIndex
                    Case 0  '因為選項放在0，所以得判斷
                        ' A value that reads as 1 colours the row dark blue, and anything else
                        ' colours it black, both normal and selected.
                        If CDbl(mydt3.Rows(DataGridView0.CurrentRow.Index).Item(0).ToString.Trim) = 1 Then
                            DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.DarkBlue '只要有變就要更改顏色
                            DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.DarkBlue '只要有變就要更改顏色
                        Else
                            DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Black
                            DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Black
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DataGridView0.RowCount = 0 Then
            MsgBox_fw("沒有任何資料可修改", MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        ' Resets the progress labels to total/0 before update_form runs.
        Label14.Text = CStr(mydt3.Rows.Count) : Label11.Text = CStr(0)
        update_form("CUS", False, O_TB)
        ' Unchecking clears every row's selection through CheckedChanged.
        CheckBox1.Checked = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If DataGridView0.RowCount = 0 Then
            MsgBox_fw("沒有任何資料可刪除", MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        ' Deletes only after an OK confirmation. sub1 then removes the checked rows.
        If MsgBox_fw("確認是否要全部刪除?", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
            sub1()
            CheckBox1.Checked = False
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Loops over the grid's row count but writes to mydt3, so the two are assumed to line up
        ' row for row.
        For i As Int32 = 0 To Me.DataGridView0.Rows.Count - 1
            mydt3.Rows(i).Item(0) = CheckBox1.Checked
            If CDbl(mydt3.Rows(i).Item(0).ToString.Trim) = 1 Then
                DataGridView0.Rows(i).DefaultCellStyle.ForeColor = Color.DarkBlue '只要有變就要更改顏色
                DataGridView0.Rows(i).DefaultCellStyle.SelectionForeColor = Color.DarkBlue '只要有變就要更改顏色
            Else
                DataGridView0.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                DataGridView0.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Black
            End If
        Next
    End Sub

    Private Sub sub1()
        Dim reErr As String = ""
        Dim dt1 As New DataTable
        ' The CK=1 filter copies only the checked rows into dt1. The filter is cleared on both
        ' exit paths so the grid shows all rows again.
        mydt3.DefaultView.RowFilter = "CK=1"
        dt1 = mydt3.DefaultView.ToTable

        If dt1.Rows.Count = 0 Then
            mydt3.DefaultView.RowFilter = ""
            MsgBox_fw("沒有選取任何資料。", MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        Label14.Text = dt1.Rows.Count : Label14.Refresh()
        Label11.Text = "0" : Label11.Refresh()
        Panel2.Visible = True : Panel2.Refresh()

        ' All deletes share one transaction. The first non-empty subDel result raises, and the
        ' Catch rolls back every delete made so far.
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            For j As Integer = 0 To dt1.Rows.Count - 1
                BP1(1)
                reErr = subDel(dt1.Rows(j).Item("身份代碼").ToString.Trim, dt1.Rows(j).Item("代碼").ToString.Trim, dt1.Rows(j).Item("A03").ToString.Trim)
                If reErr <> "" Then
                    Err.Description = reErr : Err.Raise(1)
                End If
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
        End Try

        mydt3.DefaultView.RowFilter = ""
        Panel2.Visible = False : Panel2.Refresh()
        ' Reloads the grid from the database after the commit or rollback.
        ShowGrid0()
    End Sub

    '0.起始1.顯示2.結束
    Private Sub BP1(ByVal step1 As Integer)
        ' Only step 1 does anything. It adds one to the Label11 counter, which sub1 reset to 0.
        If step1 = 1 Then
            Label11.Text = Convert.ToInt32(Label11.Text) + 1 : Label11.Refresh()
            Label12.Text = " / " : Label12.Refresh()
        End If
    End Sub
    '刪除
    Private Function subDel(strA01 As String, strA02 As String, strA03 As String) As String
        Dim strSQL As String = ""
        Try
            ' Deletes the TBA011Pr rows that match all three keys, with quotes doubled. The
            ' command runs in whatever transaction sub1 set on objCmd.
            strSQL = " Delete From TBA011Pr where A01='" & strA01.ToString.Replace("'", "''") & "'"
            strSQL = strSQL & " and A02='" & strA02.ToString.Replace("'", "''") & "'"
            strSQL = strSQL & " and A03='" & strA03.ToString.Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()
        Catch ex As Exception : Return Err.Description : End Try
        Return ""
    End Function
End Class
