' Deletes lease orders, loads orders through a search dialog (also used for copying), and handles
' editing in the service-item grid. Delete runs all checks and removals inside one transaction on
' AdoConn1, commits, then refills mydt1 with the stored query mycnStr and rebinds myRS. The query
' handler stores a new mycnStr, refills mydt1 and positions myRS on the chosen record; when
' bol_del is True it calls the delete handler once per loaded row. Most grid handlers do nothing
' while myDataFlag is 0; columns 3, 4, 5 and 17 are the editable numeric cells, highlighted on
' entry and checked before their value is committed.
Imports System.Math
Imports System.Text

Partial Public Class frmLease
    Inherits System.Windows.Forms.Form

    '************************************************************
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim strMsg As String = "", House_Trans, Q_輸入 As String
        Dim mydt4 = New DataTable, mydt6 = New DataTable
        Dim mySQLDTL As New System.Text.StringBuilder
        Dim q_TSQL As String = ""

        Try
            ' With no current record the handler leaves before any transaction exists; the Finally
            ' block still runs.
            If myRS.Count <= 0 Then Exit Sub
            ' From here on, every failed check or helper raises an error, so the Catch block rolls
            ' back everything done inside this transaction.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            ' Each check returns False and puts its reason in strMsg; copying that into
            ' Err.Description before Err.Raise makes the Catch block show that reason.
            If (fun_chack單據倉庫(ComboC63.SelectedValue, strMsg) = False) Then : Err.Description = strMsg : Err.Raise(1) : End If


            If (CheckCloseDate(ComboC63.SelectedValue & "", TxtC01.Text, strMsg, "") = False) Then : Err.Description = strMsg : Err.Raise(1) : End If
            '檢查是否可以刪除*****************************************************
            If ChackDataDelete(strMsg) = False Then : Err.Description = strMsg : Err.Raise(1) : End If

            ' Q_輸入 and xCX are passed to pub_ChackDataDelete_訂單刪除, and Q_輸入 is passed on to
            ' fun_租借訂單刪除 further down, so this check has to run first.
            Q_輸入 = ""
            Dim xCX As Boolean = False
            '***檢查是否暫結 
            If (pub_ChackDataDelete_訂單刪除(myRS.Current("A01"), "DEL", "A", Q_輸入, xCX, strMsg, Name) = False) Then : Err.Description = strMsg : Err.Raise(1) : End If

            ' A second closing-date check, tagged with fw("訂單訂金"), runs only when txtC46 holds a
            ' positive amount, e.g. "500"; "0" or an empty field skips it.
            If CDBL_X(txtC46.Text) > 0 Then
                If (CheckCloseDate(ComboC63.SelectedValue & "", TxtC01.Text, strMsg, fw("訂單訂金")) = False) Then : Err.Description = strMsg : Err.Raise(1) : End If
            End If


            ' House_Trans starts at 1 so a batch delete (bol_del True) goes ahead without a
            ' prompt; otherwise the button the user picks decides, and only 1 proceeds.
            House_Trans = 1
            If bol_del = False Then
                House_Trans = MsgBox_fw(LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, PuMsgHand) '要刪除資料?
            End If

            If House_Trans = 1 Then
                ' Deposit and other-income records are removed before the order itself; fun_租借訂單刪除
                ' returns its failure text in Miauto, not strMsg.
                If fun_租借押金_其他收入_刪除(AdoConn1, myRS.Current("A01") & "", strMsg) = False Then : Err.Description = strMsg : Err.Raise(1) : End If

                Dim Miauto As String = ""
                If fun_租借訂單刪除(AdoConn1, myRS.Current("A01") & "", Q_輸入, xdel, Miauto) = False Then : Err.Description = Miauto : Err.Raise(1) : End If


                '刪除類別資料*****************************************************
                mySQLDTL.Clear()
                ' The four DELETEs keyed on A01 are collected in one StringBuilder and sent in a
                ' single Exec_SqlMSAC call inside the transaction: detail tables TBB185, TBB186
                ' and TBB186GS first, then the header TBB184.
                q_TSQL = "Delete from TBB185 "
                q_TSQL = q_TSQL & String.Format(" where A01={0}", SqlInsert(myRS.Current("A01"), False))
                mySQLDTL.AppendLine(q_TSQL)

                q_TSQL = " Delete from TBB186 "
                q_TSQL = q_TSQL & String.Format("where A01={0}", SqlInsert(myRS.Current("A01"), False))
                mySQLDTL.AppendLine(q_TSQL)

                q_TSQL = "Delete from TBB186GS "
                q_TSQL = q_TSQL & String.Format("where A01={0}", SqlInsert(myRS.Current("A01"), False))
                mySQLDTL.AppendLine(q_TSQL)
                '刪除主檔資料*******************************************************
                q_TSQL = "Delete from TBB184 "
                q_TSQL = q_TSQL & String.Format("where A01={0}", SqlInsert(myRS.Current("A01"), False))
                mySQLDTL.AppendLine(q_TSQL)

                Exec_SqlMSAC(AdoConn1, mySQLDTL, False, Nothing, Nothing)

                ' Logging happens only when PuC41 is "Y"; the error text returned in Mymsgerr is
                ' not inspected.
                If PuC41 = "Y" Then
                    Dim Mymsgerr As String = ""
                    Fun_App.funLog(pufunLog_租借單, TxtC43.Text.Trim, 0, 0, "D|" & Label3.Text.Trim, ComboC63.SelectedValue, "", Mymsgerr, "", Nothing, "")
                End If
                pub_Free_Sellp(AdoConn1)

                AdoConn1.objCmd.Transaction.Commit()
                '******************************************************
                mydt1.Clear()
                ' The reload reuses mycnStr, the last query set by Cquest_Click, so the list keeps
                ' the same filter without the deleted order; MoveLast then makes the last row
                ' current.
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt1)
                myRS.DataSource = mydt1
                myRS.MoveLast()
                myRS.ResetBindings(False)
                Call subShowData(True, False)

            Else
                ' Cancel at the prompt rolls back, so none of the checks above leave changes
                ' behind.
                AdoConn1.objCmd.Transaction.Rollback()
            End If
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt4.Dispose()
            mydt6.Dispose()
        End Try


    End Sub
    '*************************************************************
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim Ss2() As String
        Dim Si() As Double
        Dim strTitle As String = "", strsql As String = ""
        Dim sa() As String
        Dim sb() As String
        Try
            strTitle = LanguageText("1298", "")
            ' fun_FormSQL builds the query text and the arrays given to the search dialog;
            ' afterwards sb is used to build mycnStr, and sa(1) and sa(2) are used to find the
            ' chosen row.
            strsql = fun_FormSQL(Me, Ss2, Si, sa, sb, False, "", False)

            Dim myquest = New frmLeaseQuest
            ' If the dialog returns False, the current data and mycnStr stay unchanged.
            If myquest.gHelp(strTitle, strsql, Ss2, Si, sa, sb, ComboA02.SelectedValue, ComboC63.SelectedValue, bol_del) = False Then Exit Sub
            Try
                Call sub_FormLoadMose(True)
                mydt1.Clear()
                ' mycnStr is kept at form level, and cmdDelete_Click reloads with it after each
                ' delete.
                mycnStr = fun_FormSQL_QuestToForm(Name, sb, False, "", "")
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt1)
                myRS.DataSource = mydt1
                myRS.ResetBindings(False)
                ' DataTable.Rows.Find searches mydt1's primary key, so the key must be made of two
                ' columns matching sa(1) and sa(2); a row that is not found gives
                ' IndexOf(Nothing).
                myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {sa(1), sa(2)}))
                ' The Ccopy button shares this handler; passing True as the second argument to
                ' subShowData is the only difference from a plain query.
                If DirectCast(sender, ToolStripButton).Name = "Ccopy" Then
                    Call subShowData(True, True)
                Else
                    Call subShowData(True, False)
                End If

            Catch ex As Exception
            Finally
                ' Errors while loading are discarded by the empty Catch; this Finally block still
                ' runs.
                Call sub_FormLoadMose(False)
                ' With bol_del True, every loaded row is deleted in turn with the form disabled.
                ' The For bound is evaluated once, e.g. 3 rows give 3 calls even though each call
                ' reloads mydt1 and Count shrinks. Each call deletes myRS.Current, then moves to
                ' the last row. Because bol_del is True, no confirmation is asked, and a failed
                ' delete shows its message without stopping the loop.
                If bol_del = True Then
                    Enabled = False
                    Label20X.Visible = True
                    Label20X.Refresh()
                    Dim myCK As Integer = 0
                    For myCK = 0 To myRS.Count - 1
                        '從這裡刪除這包資料
                        Label20X.Text = fw("刪除中，剩") & myRS.Count.ToString & fw("筆，已刪") & (myCK + 1).ToString & fw("筆 ") & TxtC49.Text & " " & TxtA01.Text.Trim
                        Label20X.Refresh()
                        cmdDelete_Click(cmdDelete, EventArgs.Empty)

                    Next
                    Label20X.Visible = False
                    Enabled = True
                    bol_del = False
                End If
            End Try
        Catch ex As Exception
        End Try
      
    End Sub
    '************************************************************************
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then Exit Sub
        If Me.DataGridView1.RowCount <= 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                ' A click on column 0 with a negative row index, i.e. on its header, only shows a
                ' hint about double-clicking to add items.
                If e.RowIndex < 0 Then
                    MsgBox_fw("項目名稱任意列點擊2下，即可新增項目。", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub
    '*****************************************************************************
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Dim Ss() As String = Nothing, Ss1() As String = Nothing
        Dim Miauto As String = "", S As String = ""

        Select Case e.ColumnIndex
            ' Columns 1 and 2 open the code picker; the chosen codes in Ss are added to mydt2
            ' (this grid) and mydt3 (DataGridView2), then totals, ordering, colours and header
            ' sums are recomputed and Timer1 is started.
            Case 1, 2
                Dim myChack As New frmDailySaleSaleCode1
                myChack.Owner = Me
                If myChack.gHelp(Ss, "1", "", False) = False Then Exit Sub
                Dim Mydata As String = ""
                Mydata = GetEmpIDName(TxtC04.Text.Trim)
                Call SaleCodeAdd2(Ss, Ss1, mydt2, ComboC05, DataGridView1, "", 1, Mydata, TxtC04.Text)
                Call SaleItemAdd2(Ss, Ss1, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, "", 1, Mydata, ComboC63.SelectedValue)
                Call fun_saleItem_服務用料備註(mydt2, mydt3)
                '----------計算總金額----------
                If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1) = True Then
                    Call SamMoney(True, True, True)
                End If
                Call clstable(mydt2, "C01")
                Call set_salegrid_first(mydt2, DataGridView1, "C13")
                Call SamMoney(True, True, True)
                Call service_use_ch_color(DataGridView1, DataGridView2, True)
                '************************序號************************************************************
                Call getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, True, Nothing, False) : Me.Timer1.Enabled = True
                Exit Select
            Case 12
                ' Rows with an empty column 1 are ignored.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                S = GetHelp("1", "1.2", "", "", "", "", True, ComboC63, "", TxtC04.Text.Trim)
                If S.Trim = "" Then Exit Sub
                ' GetHelp returns two parts separated by "|_|", e.g. "A|_|B" gives Ss1(0) "A" for
                ' column 11 and Ss1(1) "B" for column 12.
                Ss1 = Split(S, "|_|")
                ' With a single row there is nothing to apply to the other rows, so it is set
                ' without asking.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(e.RowIndex).Item(11) = Ss1(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Ss1(1)
                    Exit Sub
                End If

                Dim I_ck As Integer = 0
                ' I_ck is filled by datatable_group from mydt2's C04 column; only at 1 or below is
                ' the user offered to set every row whose column 2 is not blank, otherwise only
                ' the clicked row changes.
                Call datatable_group(mydt2, I_ck, "C04")
                If I_ck <= 1 Then
                    If CType(MsgBox_fw("全部一起變更為同人員？", MsgBoxStyle.OkCancel, ""), String) = 1 Then
                        For i As Integer = 0 To mydt2.Rows.Count - 1
                            If Trim(mydt2.Rows(i).Item(2)) <> "" Then
                                mydt2.Rows(i).Item(11) = Ss1(0)
                                mydt2.Rows(i).Item(12) = Ss1(1)
                            End If
                        Next
                    Else
                        mydt2.Rows(e.RowIndex).Item(11) = Ss1(0)
                        mydt2.Rows(e.RowIndex).Item(12) = Ss1(1)
                    End If
                Else
                    mydt2.Rows(e.RowIndex).Item(11) = Ss1(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Ss1(1)
                End If
            ' Column 22 opens the item selector, which fills dt46; the form is closed and disposed
            ' before its result is checked. Chosen items go into mydt3, linked to the clicked row
            ' through its column 15 and column 1 values.
            Case 22
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                Dim Ss4() As String = Nothing
                Dim myChk As Boolean
                Dim Mydata As String = "", myNotGS As String = ""
                Dim dt46 As DataTable = New DataTable
                Dim myBuy As New frmItemSeAG
                myChk = myBuy.gHelp(Ss4, "0", "1", ComboA02.SelectedValue, myNotGS, dx_house, True, "1", Me, dt46, False, ComboC63.SelectedValue)
                myBuy.Close() : myBuy.Dispose()
                If myChk = False Then Exit Sub
                Dim gs As String = Trim(mydt2.Rows(e.RowIndex).Item(15))
                Dim NO_3 As String = Trim(mydt2.Rows(e.RowIndex).Item(1))

                Call SaleItemAdd2_service_item(dt46, gs, NO_3, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Name, False, False, "", 1, Mydata, ComboC63.SelectedValue)
                Call fun_saleItem_服務用料備註(mydt2, mydt3)
        End Select
    End Sub
    '****************************************************************************
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex
            ' Columns 1, 2 and 12 open pickers on double-click, so they keep the row colour but
            ' use SelectColor when selected.
            Case 1, 2, 12
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor
            Case Else
                ' The editable numeric columns get UnLockColor and go straight into edit mode with
                ' their text selected; other columns use the row colour even when selected.
                If e.ColumnIndex = 3 OrElse e.ColumnIndex = 4 OrElse e.ColumnIndex = 5 OrElse e.ColumnIndex = 17 Then
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                    DataGridView1.BeginEdit(True)
                Else
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                End If
        End Select

    End Sub
    '*********************************************************************************
    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub
        ' Leaving any cell restores the row colours set on entry.
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        Select Case e.ColumnIndex
            Case 3, 4, 5, 17
                DataGridView1.BeginEdit(False)
        End Select

    End Sub
    '*********************************************************************************************
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error set by CellValidating once a value passes; unlike the other
        ' handlers, this one does not check myDataFlag.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    '*********************************************************************************************
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 Then Exit Sub
        ' An empty cell is accepted without any numeric check.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim M_err As String = ""
        Select Case e.ColumnIndex
            Case 3 '單價
                ' Non-numeric input is rejected the same way in columns 3, 4, 5 and 17: the row
                ' gets ErrorText, e.Cancel keeps focus in the cell, CancelEdit restores the
                ' previous value, and a message box explains.
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    M_err = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = M_err
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(M_err, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            Case 4 '金額
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    M_err = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = M_err
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(M_err, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            Case 5 '折扣%
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    M_err = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = M_err
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(M_err, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case 17 '數量
                '檢查是否是數字數字
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    M_err = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = M_err
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(M_err, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
                ' Quantity must be above zero only when column 6 is blank, e.g. "0" or "-2" is
                ' rejected and "3" accepted; when column 6 has a value, any number passes.
                If Me.DataGridView1.Rows(e.RowIndex).Cells(6).Value.ToString.Trim = "" Then
                    If CDbl(e.FormattedValue.ToString) <= 0 Then
                        M_err = fw("錯誤!!數量不得小於等於0")
                        DataGridView1.Rows(e.RowIndex).ErrorText = M_err
                        e.Cancel = True
                        DataGridView1.CancelEdit()
                        MsgBox_fw(M_err, MsgBoxStyle.OkOnly, "")
                    End If
                End If
        End Select
    End Sub
    '*************************************************************************************************

End Class
