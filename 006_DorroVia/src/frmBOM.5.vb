' Saves, deletes, queries and edits the detail lines of the frmBOM form. DtillUpdate turns each
' qualifying row of mydt2 into statements for TBB164 (staged through a temporary table) and
' TBB164GS, checking the rows before the batch is executed. cmdDelete_Click removes the current
' document from four tables inside one transaction on AdoConn1. Both cmdDelete_Click and
' Cquest_Click refill mydt1 from mycnStr, rebind myRS, reposition it and call subShowData. The
' grid handlers act only while myDataFlag is True: they highlight and open editors on columns 5,
' 7, 9, 10 and Col批號, and reject non-numeric input in the first four.
Imports System.data.SqlClient
Imports System.Data.sql
Imports System.math
Imports EzTooL.MLogin
Imports System.Text
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These constants are used both as item indexes into mydt2 rows and as DataGridView1 column
    ''' indexes, so both must keep the same column order.
    ''' </summary>
    Private Const ColC04 As Integer = 10
    Private Const Col批號 As Integer = 14
    Private Const Col_GS4 As Integer = 17

    ''' <summary>
    ''' Rebuilds the stored detail for the document number in TxtA01 and returns "" on success.
    ''' Every failure goes through Err.Raise, which throws to the caller instead of returning a
    ''' message.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB) As String
        Dim SQLStr As New Text.StringBuilder()
        Dim SQLFld As String
        Dim SQLstr1 As String
        Dim colI As Integer = 1
        Dim i As Integer
        Dim Dt As New DataTable
        Dim decC05 As Decimal
        decC05 = 0
        Dim ItemNum As String = ""
        Dim Ret As String
        Dim myChackDay As String
        Dim DataOK As Boolean = False
        Dim Msg As String = ""

        ' SQLStr collects one batch of statements. Nothing in it runs until Exec_SqlMSAC is called
        ' after all the row and item checks.
        SQLStr.Length = 0
        'Delete
        SQLstr1 = " Delete from " & "TBB164" & " where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
        SQLStr.AppendLine(SQLstr1)
        SQLstr1 = " Delete from " & "TBB164GS" & " where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
        SQLStr.AppendLine(SQLstr1)

        ' SELECT INTO with the always-false condition 1=0 creates an empty table with TBB164's
        ' columns. Because of this, the later INSERT ... SELECT * into TBB164 matches column for
        ' column.
        SQLstr1 = " select * into " & Ft_Tb("TBB164Temp") & " from TBB164 where 1=0 "
        SQLStr.AppendLine(SQLstr1)

        myChackDay = ""

        For i = 0 To mydt2.Rows.Count - 1 '單身

            ' A row counts only when column 9 is numeric and non-zero and column 2 is not blank.
            ' Other rows are skipped without using a sequence number. For example, with rows 0 and
            ' 2 valid and row 1 at quantity 0, A03 becomes 1 and 2.
            If (IsNumeric(mydt2.Rows(i).Item(9)) AndAlso CDbl(mydt2.Rows(i).Item(9)) <> 0) AndAlso Fun_App10.Trim(mydt2.Rows(i).Item(2) & "") <> "" Then

                ' Each item code is formatted by Fun_Days.SqlInsert and followed by a comma. The
                ' result is the list passed to fun_chackItemNotGRItem.
                ItemNum = ItemNum & Fun_Days.SqlInsert(mydt2.Rows(i).Item(2), False) & ","

                SQLFld = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07"
                SQLstr1 = " insert into " & Ft_TableTemp("TBB164Temp") & " (" & SQLFld & ") values ("
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(TxtA01.Text, False) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert("A", False) & ","
                ' colI is the A03 sequence shared by the temp-table insert and the TBB164GS
                ' insert, so both rows for one grid line carry the same number.
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(colI, True) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(2) & "", False) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(4) & "", False) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(9), True) & "," '採購數量 不可可為0
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(ColC04), True) & "," '採購單價
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(ColC05), True) & ","
                SQLstr1 = SQLstr1 & String.Format("{0},", Fun_Days.SqlInsert("0", True)) '捨零
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(ColFlag), False) & ")"
                SQLStr.AppendLine(SQLstr1)

                '檢查有效日
                myChackDay = ChackFun.ChackDay(mydt2.Rows(i).Item(Col有效日) & "", Fun_Days.pub_有效日, False)
                ' ChackDay returns a non-blank message when the date in Col有效日 fails. Raising here
                ' aborts before any collected statement has executed.
                If myChackDay.Trim <> "" Then
                    Err.Description = myChackDay
                    Err.Raise(1)
                End If

                ' The batch value is checked with chack_全型 here, while it is being edited in the
                ' grid, CellValidating does not check it. It is stored trimmed and upper-cased
                ' below.
                myChackDay = ChackFun.chack_全型(mydt2.Rows(i).Item(Col批號) & "", "批號")
                If myChackDay.Trim <> "" Then
                    Err.Description = myChackDay
                    Err.Raise(1)
                End If

                ' These are fourteen columns, matching the fourteen values appended below.
                SQLFld = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                'Insert
                SQLstr1 = " insert into " & "TBB164GS" & "  (" & SQLFld & ") values ("
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(TxtA01.Text, False) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert("A", False) & "," '單別
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(colI, True) & "," '序號
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(2) & "", False) & "," '貨品編號
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(ComboC32.SelectedValue & "", False) & ","
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(Fun_App10.Trim(mydt2.Rows(i).Item(Col批號)).ToString.ToUpper(), False) & "," '批號
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(Col有效日), False) & "," '有效日
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(16), False) & "," '入庫日期
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(Col_GS4), False) & "," '備註
                SQLstr1 = SQLstr1 & Fun_Days.SqlInsert(mydt2.Rows(i).Item(9), True) & "," '採購數量
                SQLstr1 = SQLstr1 & String.Format("{0},", Fun_Days.SqlInsert("0", True)) ' 庫存數量
                SQLstr1 = SQLstr1 & String.Format("{0},", Fun_Days.SqlInsert("", False))
                SQLstr1 = SQLstr1 & String.Format("{0},", Fun_Days.SqlInsert("", False))
                SQLstr1 = SQLstr1 & String.Format("{0})", Fun_Days.SqlInsert("", False))
                SQLStr.AppendLine(SQLstr1)

                colI = colI + 1
                ' DataOK records that at least one row qualified. It is tested only after the item
                ' and fee checks.
                DataOK = True
            End If
        Next

        '庫存限制變動第一部份
        If ItemNum.Trim <> "" Then
            ' This cuts off the trailing comma. For example, "v1,v2," becomes "v1,v2".
            ItemNum = ItemNum.Substring(0, ItemNum.Length - 1)
            ' This call gets the whole item list at once. Any non-blank reply aborts the save.
            Ret = fun_chackItemNotGRItem(DB, ItemNum) '檢查  NO 代出 與 GR=0
            If Ret.Trim <> "" Then
                Err.Description = Ret
                Err.Raise(1)
            End If
        End If

        '費用檔異動
        If pri_費用檔異動_bom(DB, Msg) = False Then
            Err.Description = Msg
            Err.Raise(1)
        End If

        ' The save is refused when no row had a non-zero column 9 and an item code.
        If DataOK = False Then
            Err.Description = "錯誤!!無任何明細資料，或進貨數量都為 0，無法存檔!!"
            Err.Raise(1)
            Exit Function
        End If


        ' This runs the deletes, the temp-table creation and all row inserts in one call.
        Exec_SqlMSAC(DB, SQLStr, False, Nothing, Nothing)


        ' The left join returns temp rows whose C01 has no matching A01 in TBA011. The returned
        ' text goes into the error message.
        SQLstr1 = "Select a.C01 from " & Ft_TableTemp("TBB164Temp") & " a left join TBA011 b on a.C01=b.A01"
        SQLstr1 = SQLstr1 & " where b.A01 is null"
        Ret = Fun_Days.Fun_GetData(DB, SQLstr1, False).Trim
        If Ret.Trim <> "" Then
            Err.Description = Ret & ",商品資料不存在."
            Err.Raise(1)
        End If

        ' The staged rows are copied into TBB164 only after every item code has been confirmed in
        ' TBA011.
        SQLstr1 = " insert into " & "TBB164" & " "
        SQLstr1 = SQLstr1 & " Select * from " & Ft_TableTemp("TBB164Temp")
        DB.objCmd.CommandText = SQLstr1
        DB.objCmd.ExecuteNonQuery()

        ' The {0} and {1} placeholders are filled by String.Format on the next line. This query
        ' runs on Fun_Days.AdoConn1 rather than on DB.
        SQLstr1 = "select " & Ft_IIF_ISnull_Sum("C05") & " from " & "TBB164" & " where A01={0} and A02={1}"

        SQLstr1 = String.Format(SQLstr1, Fun_Days.SqlInsert(TxtA01.Text, False), Fun_Days.SqlInsert(Fun_Days.PuWarehouse, False))

        decC05 = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, SQLstr1, False)

        Dim intC09 As Decimal = decC05
        ' When PuC768 is "A", the C05 total is rounded to zero decimals with RoundS. For example,
        ' 123.6 becomes 124 if RoundS rounds half up.
        If PuC768 = "A" Then
            intC09 = decC05
            Dim newC09 As Decimal = RoundS(decC05, 0)
            Decimal.Subtract(newC09, intC09)
            decC05 = newC09
        End If


        ' The drop statement is appended to SQLStr and executed through Exec_SqlMSAC.
        SQLstr1 = " Drop Table " & Ft_TableTemp("TBB164Temp")
        SQLStr.AppendLine(SQLstr1)
        Exec_SqlMSAC(DB, SQLStr, False, Nothing, Nothing)

        Dt.Dispose()
        Return ("")
    End Function

    ''' <summary>
    ''' Deletes the record under myRS after the ChackDataDelete check and a confirmation, then
    ''' reloads the list and tries to keep the grid on the same row.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim Msg As String
        Dim Ret As String
        Dim dt1 As New DataTable

        Try
            ' With no records there is nothing to delete.
            If myRS.Count <= 0 Then
                Exit Sub
            End If
            Msg = ChackDataDelete(True)
            If Fun_App10.Trim(Msg) <> "" Then
                Err.Description = Msg
                Err.Raise(1)
            End If

            ' The prompt shows message 1219 followed by the current A01. Only a result of 1
            ' continues to the delete.
            Ret = MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, "")

            Dim SQLstr1 As String
            Dim myPOS As Integer = myRS.Position
            If Ret = 1 Then

                Try
                    ' Assigning the transaction to objCmd makes every ExecuteNonQuery below part
                    ' of it, so the stock call and all four deletes commit or roll back together.
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                    Dim ErrStr As String = ""
                    ' fun_whstock is called with -1 and the document number before any row is
                    ' removed. A False result raises ErrStr and rolls back.
                    If Fun_App10.fun_whstock(AdoConn1, "TBB163", "TBB163", True, -1, Me.TxtA01.Text, "A", ErrStr) = False Then
                        Err.Description = ErrStr
                        Err.Raise(1)
                    End If

                    Dim MyDt As New DataTable
                    Dim myStr As New System.Text.StringBuilder()

                    ' The four deletes run in order TBB164GS, TBB164, TBB163S, TBB163, all keyed
                    ' on the current A01.
                    SQLstr1 = " Delete From " & "TBB164GS" & " Where A01='" & Replace(myRS.Current("A01") & "", "'", "''") & "'"
                    AdoConn1.objCmd.CommandText = SQLstr1
                    AdoConn1.objCmd.ExecuteNonQuery()

                    SQLstr1 = " Delete From " & "TBB164" & " Where A01='" & Replace(myRS.Current("A01") & "", "'", "''") & "'"
                    AdoConn1.objCmd.CommandText = SQLstr1
                    AdoConn1.objCmd.ExecuteNonQuery()

                    SQLstr1 = " Delete from " & "TBB163S" & " where A01='" & Replace(myRS.Current("A01") & "", "'", "''") & "'"
                    AdoConn1.objCmd.CommandText = SQLstr1
                    AdoConn1.objCmd.ExecuteNonQuery()

                    SQLstr1 = " Delete From " & "TBB163" & " Where A01='" & Replace(myRS.Current("A01") & "", "'", "''") & "'"
                    AdoConn1.objCmd.CommandText = SQLstr1
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' A log entry marked "D|" is written only when PuC41 is "Y".
                    If PuC41 = "Y" Then
                        funLog(pufunLog_組裝單, TxtA01.Text.Trim, 0, 0, "D|", ComboC09.SelectedValue, "", "", "", Nothing, "")
                    End If

                    Fun_App9.Pub_Free_Sellp(AdoConn1)
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    ' Inside a Catch, Err already holds the caught exception, so raising again
                    ' passes its description to the outer Catch, which shows it.
                    AdoConn1.objCmd.Transaction.Rollback()
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

                ' The list is refilled with the same mycnStr, so the deleted record no longer
                ' appears.
                mydt1.Clear()
                AdoConn1.objCmd.CommandText = Me.mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt1)
                myRS.DataSource = mydt1 '資料來源為 dt

                myRS.MoveLast()
                myRS.ResetBindings(False)

                Try
                    ' This tries to return to the old position. If the deleted row was the last
                    ' one, for example index 4 of five, then DataGridView1.Rows(4) no longer
                    ' exists and the Catch falls back to row 0.
                    myRS.Position = myPOS
                    subShowData(True, False)
                    If myRS.Position <> -1 Then
                        DataGridView1.Rows(myPOS).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(myPOS).Cells(0)
                    End If
                Catch ex As Exception
                    Try
                        ' If row 0 also fails, for example because the list is now empty, the
                        ' error is ignored.
                        myRS.Position = 0
                        subShowData(True, False)
                        DataGridView1.Rows(0).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                    Catch ex1 As Exception
                        '繼續執行
                    End Try
                End Try
            End If
        Catch ex As Exception
            ' ShowMsg reports any error raised above, including the refusal from ChackDataDelete
            ' and a rolled-back delete.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the query dialog, reloads mydt1 from the chosen result and moves myRS to the selected
    ''' record.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim FldName() As String = Nothing
        Dim FldTotal() As Double = Nothing
        Dim FldWhere() As String = Nothing
        Dim ReturnField() As String = Nothing
        Dim MsgStr As String = ""
        Dim FromSQL As String = ""

        MsgStr = MBastIn.LanguageText("1298", "")
        ' fun_FormSQL prepares the SQL and the field arrays that gHelp uses. FldWhere and
        ' ReturnField are read after the dialog closes.
        FromSQL = fun_FormSQL(Me, FldName, FldTotal, FldWhere, ReturnField, False, "", False)

        ' If gHelp returns False, the current data is left untouched.
        If frmBOMQuest.gHelp(MsgStr, FromSQL, FldName, FldTotal, FldWhere, ReturnField, "A", ComboC09.SelectedValue, ComboC32.SelectedValue, "") = False Then Exit Sub

        Dim Row As DataRow
        mydt1.Clear()

        ' mycnStr is replaced here, so later reloads, such as the one after a delete, use this
        ' query.
        mycnStr = fun_FormSQL_QuestToForm(Me.Name, ReturnField, False, "", "")

        AdoConn1.objCmd.CommandText = Me.mycnStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)

        myRS.DataSource = mydt1

        myRS.ResetBindings(False)
        ' Find with two values needs mydt1 to have a two-column primary key. If no row matches,
        ' Row is Nothing and IndexOf returns -1.
        Row = mydt1.Rows.Find(New Object() {FldWhere(1), "A"})

        myRS.Position = mydt1.Rows.IndexOf(Row)

        ' sender must be a ToolStripButton. When its name is "Ccopy", subShowData gets True as its
        ' second argument.
        Select Case CType(sender, ToolStripButton).Name
            Case "Ccopy"
                subShowData(True, True)
            Case Else
                subShowData(True, False)
        End Select


    End Sub

    Private Sub DataGridView1_CellDoubleClick( _
       ByVal sender As Object, _
       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim CodeStr As String
        Dim strmsg As String
        ' Header double-clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then ' 顯示 Table 資料 
            Select Case e.ColumnIndex
                Case 1
                    ' The image path is Apppath\Image\Item followed by the item code in column 2,
                    ' with no extension added. The viewer opens only if that file exists.
                    CodeStr = Apppath & "\Image\Item" & mydt2.Rows(e.RowIndex).Item(2)
                    If My.Computer.FileSystem.FileExists(CodeStr) Then
                        Call frmLoadImage.gHelp(CodeStr)
                    End If
                Case 3
                    ' The item picker on column 3 opens only in edit mode.
                    If myDataFlag Then
                        Dim MyArray() As String = Nothing
                        strmsg = ""
                        If frmItemSelectAll.gHelp(MyArray, "1", "2", PuWarehouse, strmsg, ComboC09.SelectedValue, False, "", Me, Nothing, False, "", False) Then
                            SaleCodeAdd(MyArray, strmsg, "", "", "")
                            ' getsupinbarcode gets only the first selected code, MyArray(0).
                            ' SamMoney then recomputes the totals.
                            Call getsupinbarcode("A", MyArray(0))
                            SamMoney(prosum, allsum)
                        End If

                    End If
            End Select
        End If
    End Sub

    '編輯說明------------
    'DefaultCellStyle.SelectionBackColor 這是當驅動到dizhi
    'DefaultCellStyle.BackColor 這是最基本的BackColor
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        '顯示可編輯的欄顏色
        If myDataFlag = False Then Exit Sub
        ' Columns 3 and 15 only change the selection colour, while the editable columns also open
        ' the editor.
        Select Case e.ColumnIndex
            Case 3, 15
                '1.設定焦點的顏色
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor '設定行色=選定行的顏色
            Case 5, 7, 9, 10, Col批號
                DataGridView1.DefaultCellStyle.SelectionBackColor = UnLockColor '設定行色=選定行的顏色
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                ' BeginEdit(True) selects the cell's whole content, so typing replaces the old
                ' value.
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White '設定行色=選定行的顏色

        End Select

    End Sub

    ''' <summary>
    ''' Resets the colours set in CellEnter and ends the editor state on the same editable columns.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = False Then Exit Sub
        '語法作用=設定 DefaultCellStyle.SelectionBackColor
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
        Select Case e.ColumnIndex
            Case 5, 7, 9, 10, Col批號
                DataGridView1.BeginEdit(False)
            Case Else

        End Select
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' This clears the row error left by a failed CellValidating once the cell passes
        ' validation.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        Dim srtMsg As String

        If myDataFlag = False Then Exit Sub
        ' Confirm that the cell is not empty.
        If e.FormattedValue.ToString().Length = 0 Then Exit Sub
        Select Case e.ColumnIndex

            Case 5
                ' On non-numeric input, the row gets an error text, e.Cancel keeps focus in the
                ' cell, CancelEdit restores the previous value and a message box explains the
                ' error. Columns 7, 9 and 10 repeat these steps with their own messages.
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    srtMsg = fw("錯誤!!採購數量，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = srtMsg '
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(srtMsg, MsgBoxStyle.OkOnly, "")
                End If
            Case 7
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    srtMsg = fw("錯誤!!採購餘數，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = srtMsg '
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(srtMsg, MsgBoxStyle.OkOnly, "")
                End If
            Case 9
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    srtMsg = fw("錯誤!!採購數，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = srtMsg '
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(srtMsg, MsgBoxStyle.OkOnly, "")
                End If
            Case 10
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    srtMsg = fw("錯誤!!採購單價，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = srtMsg '
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(srtMsg, MsgBoxStyle.OkOnly, "")
                End If
        End Select

    End Sub

End Class
