' Runs the repair form's record query and its editable service-line grid. The query/copy button
' opens a search dialog, reloads the master table mydt1 through AdoConn1, moves the binding myRS
' to the chosen record, and can then bulk-delete every loaded record. DataGridView1 shows service
' lines from mydt2: double-clicks open lookups for sale codes, technicians and stock items that
' add or update rows in mydt2 and material rows in mydt3. Price, amount, discount and quantity
' cells are checked as numeric, and each change recomputes the line and calls SamMoney for totals.
' Grid column indexes are read as mydt2 column indexes, so the two layouts must stay aligned.
Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both toolbar buttons share this handler; the sender's Name later decides whether the record
    ''' is shown in copy mode.
    ''' </summary>
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim cTable() As String = Nothing
        Dim valuelist() As Double = Nothing
        Dim rowvalue() As String = Nothing
        Dim OrderByList() As String = Nothing
        Dim Val As String = ""
        Dim myStr As String = ""
        Try
            Val = LanguageText("1298", "")
            ' The arrays built alongside the SQL go unchanged into the search dialog, which
            ' returns the chosen record's key values in rowvalue.
            myStr = fun_FormSQL(Me, cTable, valuelist, rowvalue, OrderByList, False, "", False)
            Dim GetHelp As New frmRepairQuest
            ' A True result means a record was picked; bol_del, also handed to the dialog, is
            ' checked afterwards to decide whether a bulk delete follows.
            If GetHelp.gHelp(Val, myStr, cTable, valuelist, rowvalue, OrderByList, ComboA02.SelectedValue, ComboC63.SelectedValue, bol_del) Then

                Try
                    sub_FormLoadMose(True)
                    ' mydt1 is cleared before refilling so the reload replaces rather than appends
                    ' to the previous result.
                    mydt1.Clear()

                    mycnStr = fun_FormSQL_QuestToForm(Me.Name, OrderByList, False, "", "")
                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt1)
                    myRS.DataSource = mydt1
                    myRS.ResetBindings(False)
                    ' Rows.Find needs mydt1 to carry a two-column primary key matched in order by
                    ' rowvalue(1) and rowvalue(2); if it throws, the empty Catch hides it and
                    ' Finally still runs.
                    myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {rowvalue(1), rowvalue(2)}))
                    ' DirectCast assumes the sender is a ToolStripButton; any other sender throws
                    ' here and is swallowed by the Catch below.
                    If DirectCast(sender, System.Windows.Forms.ToolStripButton).Name = "Ccopy" Then
                        subShowData(True, True) '顯示單檔資料
                    Else
                        subShowData(True, False) '顯示單檔資料
                    End If
                Catch ex As Exception
                Finally
                    ' Runs in Finally so the loading state is cleared even when the reload fails.
                    sub_FormLoadMose(False)
                    If bol_del = True Then
                        ' The form stays disabled for the whole delete loop so no other input runs
                        ' between deletions.
                        Me.Enabled = False
                        Label20X.Visible = True : Label20X.Refresh()
                        Dim k As Integer = 0
                        ' A For bound is evaluated once, so cmdDelete_Click is called as many
                        ' times as myRS held records when the loop began, whatever happens to the
                        ' count later.
                        For k = 0 To (myRS.Count - 1)
                            ' The label rereads myRS.Count on each pass, shows k + 1 as the number
                            ' processed, and appends the current record's TxtC49 and TxtA01
                            ' values.
                            Label20X.Text = fw("刪除中，剩") & myRS.Count.ToString & fw("筆，已刪") & (k + 1).ToString & fw("筆 ") & Me.TxtC49.Text & " " & Me.TxtA01.Text.Trim : Label20X.Refresh()
                            cmdDelete_Click(cmdDelete, EventArgs.Empty)
                        Next
                        Label20X.Visible = False
                        Me.Enabled = True
                        ' Resetting the flag keeps a later query from starting another bulk
                        ' delete.
                        bol_del = False
                    End If
                End Try
            End If
        Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' A click on the column-0 header only shows a hint that double-clicking any row in that column
    ''' adds an item.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        Dim mycol As Integer = e.ColumnIndex
        If mycol = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("項目名稱任意列點擊2下，即可新增項目。", MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    ''' <summary>
    ''' Double-click opens a lookup chosen by column: 1 or 2 for sale codes, 12 for technicians, 22
    ''' for stock items; header rows are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim Get_CTable() As String = Nothing, Get_CTable2() As String = Nothing, c_item, strEMPName As String : c_item = "" : strEMPName = ""
        Dim mycol As Integer = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 1, 2     '查詢計價代碼
                Dim myform As New frmDailySaleSaleCode1 With {.Owner = Me}
                ' When the picker returns True, Get_CTable holds the chosen codes, which are added
                ' as service lines to mydt2 and as material lines to mydt3.
                If myform.gHelp(Get_CTable, "1", "", False) Then
                    strEMPName = GetEmpIDName(TxtC04.Text.Trim)
                    SaleCodeAdd2(Get_CTable, Get_CTable2, mydt2, ComboC05, DataGridView1, "", 1, strEMPName, TxtC04.Text)
                    SaleItemAdd2(Get_CTable, Get_CTable2, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, "", 1, strEMPName, ComboC63.SelectedValue)
                    fun_saleItem_服務用料備註(mydt2, mydt3)

                    ' SamMoney runs here only when offtable returns True, and again
                    ' unconditionally after the grid is regrouped, so totals reflect the final
                    ' layout either way.
                    If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1) = True Then
                        SamMoney(True, True, True)
                    End If

                    ' Clears the C01 column of mydt2, then set_salegrid_first uses C13 for the
                    ' grid's first-row handling.
                    clstable(mydt2, "C01")   'Tag
                    set_salegrid_first(mydt2, DataGridView1, "C13")
                    SamMoney(True, True, True)
                    service_use_ch_color(DataGridView1, DataGridView2, True)
                    ' Refreshes the grid header sums once the lines and totals are settled.
                    getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, True, Nothing, False)
                    Timer1.Enabled = True
                End If

            Case 12 '查詢技術人員代碼

                ' A technician can only be set on a line whose column 1 already holds an item.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                c_item = GetHelp("1", "1.2", "", "", "", "", True, ComboC63, "", TxtC04.Text.Trim)
                If c_item.Trim = "" Then Exit Sub
                ' The lookup returns code and name joined by "|_|", stored in columns 11 and 12;
                ' for example "E01|_|Lee" puts E01 in column 11 and Lee in column 12.
                Get_CTable = Split(c_item, "|_|")
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                    Exit Sub
                Else
                    Dim k As Integer = 0
                    ' k, as left by datatable_group over column C04, decides whether to offer
                    ' assigning everyone; with k at most 1 the user is asked.
                    datatable_group(mydt2, k, "C04")
                    If k <= 1 Then
                        ' When the prompt's result equals 1, every row with a non-blank column 2
                        ' gets the technician; otherwise only the clicked row does.
                        If CStr(MsgBox_fw("全部一起變更為同人員？", MsgBoxStyle.OkCancel, "")) = 1 Then
                            Dim c As Integer = 0
                            For c = 0 To mydt2.Rows.Count - 1 Step 1
                                If Trim(mydt2.Rows(c).Item(2)) <> "" Then
                                    mydt2.Rows(c).Item(11) = Get_CTable(0)
                                    mydt2.Rows(c).Item(12) = Get_CTable(1)
                                End If
                            Next
                            Exit Sub
                        Else
                            mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                            mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                            Exit Sub
                        End If
                    Else
                        mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                        mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                        Exit Sub
                    End If
                End If
            Case 22 '查詢庫存

                Dim myitem() As String = Nothing
                ' Stock can only be attached to a line that already has an item in column 1.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                Dim get_salce As DataTable = New DataTable : Dim c_Item3 As String = "", c_Item4 As String = "", c_Item5 As String = ""
                Dim myform As New frmItemSeAG, mybol As Boolean
                mybol = myform.gHelp(myitem, "0", "1", ComboA02.SelectedValue, c_Item5, dx_house, True, "1", Me, get_salce, False, ComboC63.SelectedValue)
                ' The picker is closed and disposed before its result is checked, so it is
                ' released on both outcomes.
                myform.Close() : myform.Dispose()
                If Not mybol Then Exit Sub
                c_Item3 = Trim(mydt2.Rows(e.RowIndex).Item(15))
                c_item = Trim(mydt2.Rows(e.RowIndex).Item(1))
                ' Selected stock is added to mydt3 linked to the clicked line through its column
                ' 15 and column 1 values; c_Item4 is passed empty.
                SaleItemAdd2_service_item(get_salce, c_Item3, c_item, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me.Name, False, False, "", 1, c_Item4, ComboC63.SelectedValue)
                fun_saleItem_服務用料備註(mydt2, mydt3)
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub

        Select Case e.ColumnIndex
            ' Lookup columns keep the row colour but show SelectColor when selected.
            Case 1, 2, 12
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor           '設定末端顏色
            ' Editable columns 3, 4, 5 and 17 get UnLockColor and enter edit mode at once, with
            ' BeginEdit(True) selecting the existing text.
            Case 3, 4, 5, 17
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor           '設定末端顏色
                DataGridView1.BeginEdit(True)
            ' Remaining columns use the row colour for both states, so selection shows no
            ' highlight.
            Case Else
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        End Select

    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub

        ' Leaving a cell restores the row colour set by CellEnter.
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor '設定末端顏色
        Select Case e.ColumnIndex
            Case 3, 4, 5, 17
                DataGridView1.BeginEdit(False)
        End Select

    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error that CellValidating set when a bad value was rejected.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Empty input is accepted without checks.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim headerText As String
        Select Case e.ColumnIndex
            Case 3  '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    ' Cancelling keeps focus in the cell and CancelEdit restores the previous
                    ' value before the message appears.
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 4  '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 5 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If

            Case 17  '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                    ' Exit stops the non-numeric quantity before CDbl below would try to convert
                    ' it.
                    Exit Sub
                End If
                ' Zero or negative quantity is rejected only while column 6 is blank; with a value
                ' there, it is allowed.
                If DataGridView1.Rows(e.RowIndex).Cells(6).Value.ToString.Trim = "" AndAlso CDbl(e.FormattedValue.ToString) <= 0 Then
                    headerText = fw("錯誤!!數量不得小於等於0")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Recomputes line amount or discount as percent from whichever of price (3), amount (4),
    ''' discount (5) or quantity (17) changed, then SamMoney refreshes totals.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If myDataFlag = 0 Then Exit Sub
        Dim mycol As Integer
        mycol = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 3
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) Then mydt2.Rows(e.RowIndex).Item(3) = 0
                ' A price change resets discount to 100, or 0 for a zero price, then amount =
                ' price × qty × discount / 100; price 250, qty 2 gives 500.
                If mydt2.Rows(e.RowIndex).Item(3) = 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 100
                End If
                mydt2.Rows(e.RowIndex).Item(4) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(3)) * CDbl(mydt2.Rows(e.RowIndex).Item(17)) * (CDbl(mydt2.Rows(e.RowIndex).Item(5)) / 100), intRound)
                SamMoney(True, True, True)
            Case 4
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(4)) Then mydt2.Rows(e.RowIndex).Item(4) = 0
                If CDbl(mydt2.Rows(e.RowIndex).Item(3)) > 0 Then
                    ' Discount is derived back from amount: 450 / (250 × 2) = 0.9, rounded to two
                    ' places, times 100 gives 90; a price of 0 or less gives 0.
                    mydt2.Rows(e.RowIndex).Item(5) = RoundS((mydt2.Rows(e.RowIndex).Item(4) / (mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17))), 2) * 100
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                End If
                SamMoney(True, True, True)
            Case 5
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(5)) Then mydt2.Rows(e.RowIndex).Item(5) = 100
                ' Non-numeric discount falls back to 100; Math.Round here rounds halves to even by
                ' default.
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
            Case 17
                ' Non-numeric quantity becomes 0, which makes the recomputed amount 0.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(17)) Then mydt2.Rows(e.RowIndex).Item(17) = 0
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
        End Select

    End Sub


    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        ' Keys are ignored when myDataFlag is 0, the grid is empty, or the current cell has a
        ' negative row index.
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        If Me.DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.KeyChar
            Case ControlChars.Back  '刪除整行
                Dim mycolumn As Integer = Me.DataGridView1.CurrentCell.ColumnIndex    '目前欄位
                If mycolumn = 1 Then
                End If
        End Select
    End Sub

End Class
