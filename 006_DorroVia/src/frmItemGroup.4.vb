' Saves and maintains item-group records: the rows of the detail grids mydt2 and mydt3 are checked
' and staged in temporary tables, then written to TBA011GRIT and TBA011GRSA, with the combined
' amount stored in TBA011.C09. The delete and query handlers rebuild mydt1 and rebind myRS, then
' call subShowData(True) to redraw the form. The form-level myDataFlag controls the grid handlers:
' while it is 0, editing, picking and validation are skipped and only the column-1 image viewer
' responds. Edits to quantity or price recompute the row amount and then call SamMoney.
Imports EZTSlogic

Partial Public Class frmItemGroup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two batches through Exec_SqlMSAC. The first batch creates the staging tables and
    ''' fills them. The second batch replaces the stored detail rows for TxtA01 and updates the
    ''' header total. Errors are reported by raising Err with a message, so the caller must catch
    ''' them. An empty string is returned only when both batches finish.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB) As String
        Dim mySql, strC01 As String
        Dim intLine As Integer
        ' Line counter written to A02. It only advances for rows that are accepted, so a skipped
        ' grid row leaves no gap in the numbering.
        Dim strFinRows As Integer = 1 '資料筆數計數
        Dim myZ As New System.Text.StringBuilder
        ' Local flag, separate from the form-level myDataFlag. It turns True once any row from
        ' either grid is staged.
        Dim myDataFlag As Boolean = False
        myZ.Length = 0


        Dim strUpdate1, strUpdate As String

        ' The where 1=0 clause copies only the table structure, so each staging table starts out
        ' empty with the same columns as its target. These statements are only queued in myZ and
        ' run at the first Exec_SqlMSAC call.
        mySql = " select * into " & Ft_TableTemp("TBA011GRIT_TempA") & " from TBA011GRIT where 1=0 " : myZ.AppendLine(mySql)
        mySql = " select * into " & Ft_TableTemp("TBA011GRSA_Temp") & " from TBA011GRSA where 1=0 " : myZ.AppendLine(mySql)

        strUpdate1 = " A01,A02,C01,C02,C03,C04"
        strUpdate = ""
        strFinRows = 1
        ' A mydt2 row is staged only when its quantity is numeric, is non-zero, and is still
        ' non-zero after rounding to intRound, and when its item code is not blank and exists in
        ' TBA011. For example, with intRound 2 a quantity of 0.001 rounds to 0 and is skipped.
        For intLine = 0 To mydt2.Rows.Count - 1
            If IsNumeric(mydt2.Rows(intLine)(4) & "") = True Then
                If (CDBL_X(mydt2.Rows(intLine)(4) & "") <> 0) Then
                    If (CDBL_X(RoundS(mydt2.Rows(intLine)(4) & "", intRound)) <> 0) Then
                        If Trim(mydt2.Rows(intLine)(2) & "") <> "" Then
                            mySql = " Select A01 from TBA011 Where A01='" & Convert.ToString(mydt2.Rows(intLine)(2)).Replace("'", "''") & "'"
                            ' This lookup runs at once through DB, while the inserts that follow
                            ' are only queued in myZ.
                            If Fun_GetData(DB, mySql) <> "" Then
                                mySql = " insert into " & Ft_TableTemp("TBA011GRIT_TempA") & " (" & strUpdate1 & ") values ("
                                mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(TxtA01.Text))
                                mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(strFinRows, True))
                                mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt2.Rows(intLine)(2) & "", False)) '2.品號

                                mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt2.Rows(intLine)(4) & "", True)) '3.數量
                                mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt2.Rows(intLine)(5) & "", True)) '4.單價
                                ' The amount is computed here from quantity times price rounded to
                                ' intRound, rather than read from column 6 of the grid.
                                mySql = mySql & String.Format("{0})", Fun_Days.SqlInsert(RoundS(mydt2.Rows(intLine)(4) * mydt2.Rows(intLine)(5), intRound), True)) '4.金額
                                myZ.AppendLine(mySql)
                                strFinRows = strFinRows + 1
                                myDataFlag = True
                            End If
                        End If
                    End If
                End If
            End If
        Next

        strUpdate1 = " A01,A02,C01,C02,C03,C04"
        strUpdate = ""
        strFinRows = 1
        ' mydt3 uses a different column layout: column 1 holds the item code (checked against
        ' TBA015), column 3 the quantity and column 4 the price. Only the price has to be numeric
        ' and column 2 has to be non-blank. Zero quantities are not filtered out here.
        For intLine = 0 To mydt3.Rows.Count - 1
            If IsNumeric(mydt3.Rows(intLine)(4) & "") = True Then
                If Trim(mydt3.Rows(intLine)(2) & "") <> "" Then
                    mySql = " Select A01 from TBA015 Where A01='" & Convert.ToString(mydt3.Rows(intLine)(1)).Replace("'", "''") & "'"
                    If Fun_GetData(DB, mySql) <> "" Then
                        mySql = " insert into " & Ft_TableTemp("TBA011GRSA_Temp") & " (" & strUpdate1 & ") values ("
                        mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(TxtA01.Text))
                        mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(strFinRows, True))
                        mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt3.Rows(intLine)(1) & "", False)) '2.品號
                        mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt3.Rows(intLine)(3), True)) '3.數量
                        mySql = mySql & String.Format("{0},", Fun_Days.SqlInsert(mydt3.Rows(intLine)(4) & "", True)) '4.單價
                        mySql = mySql & String.Format("{0})", Fun_Days.SqlInsert(RoundS(mydt3.Rows(intLine)(3) * mydt3.Rows(intLine)(4), intRound), True)) '4.金額
                        myZ.AppendLine(mySql)
                        strFinRows = strFinRows + 1
                        myDataFlag = True
                    End If
                End If
            End If
        Next

        ' Creates the staging tables and runs every queued insert, so the checks below can query
        ' them.
        Exec_SqlMSAC(DB, myZ)

        ' Any staged item whose TBA011 record has C51='Y' stops the save. The message lists
        ' whatever Fun_GetData returns for these items as code plus name.
        mySql = " Select rtrim(b.A01)+' '+b.C01 from " & Ft_TableTemp("TBA011GRIT_TempA") & " a "
        mySql = mySql & " left join TBA011 b on a.C01=b.A01 "
        mySql = mySql & " where b.C51='Y'"
        strC01 = Fun_GetData(AdoConn1, mySql).Trim
        If strC01.Trim <> "" Then
            Err.Description = "下方商品不可為,配對商品。" & vbCrLf & vbCrLf & strC01
            Err.Raise(1)
        End If

        ' Merges duplicate lines: rows with the same item and price are combined by summing
        ' quantity and amount and keeping the highest A02. For example, item X at 10 with
        ' quantities 2 and 3 becomes one row with quantity 5 and amount 50. The same item at two
        ' different prices stays as two rows.
        mySql = "Select A01,max(A02) as A02,C01,"
        mySql = mySql & " sum(C02) as C02,C03,sum(C04) as C04 "
        mySql = mySql & " into " & Ft_TableTemp("TBA011GRIT_Temp") & " from " & Ft_TableTemp("TBA011GRIT_TempA")
        mySql = mySql & " Group by A01,C01,C03"
        DB.objCmd.CommandText = mySql : DB.objCmd.ExecuteNonQuery()

        ' Checked only after the staging and merge steps. When nothing was staged, the error
        ' leaves the staging tables in place and the drop statements further down never run.
        If myDataFlag = False Then
            Err.Description = "錯誤!!無任何明細資料,無法存檔!!"
            Err.Raise(1)
            Exit Function
        End If

        ' The header total is the sum of C04 over the merged TBA011GRIT_Temp plus the sum over
        ' TBA011GRSA_Temp.
        Dim dblSumC04, dblSumC04G As Double
        mySql = "select " & Ft_IIF_ISnull_Sum("C04") & " from " & Ft_TableTemp("TBA011GRIT_Temp")
        dblSumC04 = Fun_GetData(AdoConn1, mySql)
        mySql = "select " & Ft_IIF_ISnull_Sum("C04") & " from " & Ft_TableTemp("TBA011GRSA_Temp")
        dblSumC04G = Fun_GetData(AdoConn1, mySql)

        myZ.Length = 0
        ' Replaces rather than merges: all existing detail rows for this A01 are deleted before
        ' the staged rows are copied in.
        mySql = " Delete From TBA011GRIT "
        mySql = mySql & String.Format(" where A01={0}", Fun_Days.SqlInsert(TxtA01.Text)) : myZ.AppendLine(mySql)

        mySql = " Delete From TBA011GRSA "
        mySql = mySql & String.Format(" where A01={0}", Fun_Days.SqlInsert(TxtA01.Text)) : myZ.AppendLine(mySql)

        mySql = " insert into TBA011GRIT(A01,A02,C01,C02,C03,C04) "
        ' Select * depends on the staging table's column order matching the six columns listed.
        ' For TBA011GRIT_Temp that order comes from the grouping query above. For TBA011GRSA_Temp
        ' it comes from the structure of TBA011GRSA.
        mySql = mySql & " Select * from " & Ft_TableTemp("TBA011GRIT_Temp") : myZ.AppendLine(mySql)

        mySql = " insert into TBA011GRSA(A01,A02,C01,C02,C03,C04) "
        mySql = mySql & " Select * from " & Ft_TableTemp("TBA011GRSA_Temp") : myZ.AppendLine(mySql)

        ' The sum is written straight into the SQL text with Convert.ToString, so its text form is
        ' what gets stored.
        mySql = " Update TBA011 set C09=" & Convert.ToString(dblSumC04 + dblSumC04G)
        mySql = mySql & " where A01='" & TxtA01.Text.Replace("'", "''") & "'" : myZ.AppendLine(mySql)

        ' All three staging tables are dropped in the same batch as the final writes.
        mySql = " Drop Table " & Ft_TableTemp("TBA011GRIT_TempA") : myZ.AppendLine(mySql)
        mySql = " Drop Table " & Ft_TableTemp("TBA011GRIT_Temp") : myZ.AppendLine(mySql)
        mySql = " Drop Table " & Ft_TableTemp("TBA011GRSA_Temp") : myZ.AppendLine(mySql)
        Exec_SqlMSAC(DB, myZ)

        Return ""
    End Function
    ''' <summary>
    ''' Deletes the current group after the ChackDataDelete("D") check and a confirmation prompt. It
    ''' then reloads the list and moves to the last record. Any failure is shown through MsgBox_fw
    ''' in the outer Catch.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Dim mystr As String
        Dim mySql As New System.Text.StringBuilder
        Try
            If myRS.Count = 0 Then Exit Sub

            mystr = ChackDataDelete("D")
            If Trim(mystr) <> "" Then
                Err.Description = mystr
                Err.Raise(1)
            End If

            ' The MsgBox_fw result is converted to a number and compared with 1, which is the OK
            ' result of an OkCancel box. Cancel leaves the data unchanged.
            If CDbl(CStr(MsgBox_fw(LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel))) = 1 Then
                Try
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

                    mySql.Length = 0
                    ' The detail tables are deleted before the TBA011 header, all under the one
                    ' transaction opened above.
                    mystr = " Delete From TBA011GRIT Where A01=" & SqlInsert(myRS.Current("A01"))
                    mySql.AppendLine(mystr)
                    mystr = " Delete From TBA011GRSA Where A01=" & SqlInsert(myRS.Current("A01"))
                    mySql.AppendLine(mystr)
                    mystr = " Delete From TBA011 Where A01=" & SqlInsert(myRS.Current("A01"))
                    mySql.AppendLine(mystr)

                    Exec_SqlMSAC(AdoConn1, mySql)

                    If PuC41 = "Y" Then
                        funLog("H", "", 0, 0, "D|" & TxtC01.Text.Trim)
                    End If
                    ' The log entry and Pub_Free_Sellp run inside the transaction, so a failure in
                    ' either also rolls back the deletes.
                    Pub_Free_Sellp(AdoConn1)
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    ' Rolls back, then raises again so the outer Catch reports the error and the
                    ' list is not reloaded.
                    AdoConn1.objCmd.Transaction.Rollback()
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

                '重新讀取
                mydt1.Clear() : mycnStr = " Select a.A01 from TBA011 a " & SetWhereStr()
                ' Sorts on the last PuC730 characters of A01, after the SpaceFlag string is
                ' prepended and the result is cut back to that same width. This gives codes of
                ' different lengths a common width to sort on.
                mycnStr = mycnStr & " order by right('" & SpaceFlag(PuC730, 0, "0") & "'+rtrim(right(a.A01," & CInt(PuC730) & "))," & CInt(PuC730) & ")"
                AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
                ' Moves to the last record, because the deleted record's position no longer
                ' exists.
                myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
                subShowData(True)
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the item query dialog through itemqryhead and reads the filled-in ArySplit, AryStr,
    ''' A01Tb and item number/name afterwards. The list is rebuilt only when ReturnBoolean is True.
    ''' </summary>
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click
        Dim AryStr() As String = Nothing
        Dim ArySplit() As String = Nothing
        Dim ReturnBoolean As Boolean
        Dim ReturnStr As String = ""
        Dim A01Tb As New DataTable
        Dim getItemNO As String = ""
        Dim getItemNA As String = ""
        Dim mystrF, mystrW, mystrO As String
        itemqryhead(AryStr, ArySplit, ReturnBoolean, A01Tb, Me, getItemNO, getItemNA)

        ' An A01 restriction is applied only when A01Tb has rows and an item number or name was
        ' entered. Otherwise ReturnStr stays empty and no IN clause is added.
        If A01Tb.Rows.Count = 0 Or (getItemNO = "" And getItemNA = "") Then
            ReturnStr = ""
        Else
            ReturnStr = tb_to_colstr(A01Tb, "A01")
        End If
        Application.DoEvents()
        If ReturnBoolean = True Then
            mydt1.Clear()
            ' With no saved-query text in ArySplit(4), the query is built from the dialog fields.
            ' It always limits results to rows with C17 blank and C51='Y'.
            If Trim(ArySplit(4) & "") = "" Then
                mycnStr = " Select a.A01 from TBA011 a where a.C17='' and a.C51='Y'"
                If Trim(ArySplit(0)) <> "" Then
                    ' The keyword in ArySplit(0) is matched against C01, A01, C38 or C39, joined
                    ' with or and wrapped in brackets so it combines correctly with the and
                    ' conditions.
                    mycnStr = mycnStr & " and (" & Ft_Like("", "a.C01", ArySplit(0)) & Ft_Like("or", "a.A01", ArySplit(0)) & Ft_Like("or", "a.C38", ArySplit(0)) & Ft_Like("or", "a.C39", ArySplit(0)) & ")"
                End If

                If Trim(ArySplit(1)) <> "" Then mycnStr = mycnStr & " and a.C04='" & ArySplit(1).Replace("'", "''") & "'"
                If Trim(ArySplit(2)) <> "" Then mycnStr = mycnStr & Ft_Like("and", "a.C30", ArySplit(2))
                ' ArySplit(3) equal to "1" selects rows with C27='Y'. Any other value selects rows
                ' where C27 is not 'Y', so one of the two filters is always applied.
                If Trim(ArySplit(3)) = "1" Then mycnStr = mycnStr & " and a.C27='Y' " Else mycnStr = mycnStr & " and a.C27<>'Y'"
                If ReturnStr <> "" Then mycnStr = mycnStr & " and a.A01 in ( " & ReturnStr & " )"

                ' PuC137 "B" uses the same A01-suffix ordering as the reload after delete. Any
                ' other value sorts by C01.
                If PuC137 = "B" Then mycnStr = mycnStr & " order by right('" & SpaceFlag(PuC730, 0, "0") & "'+rtrim(right(a.A01," & CInt(PuC730) & "))," & CInt(PuC730) & ")" _
                    Else mycnStr = mycnStr & " order by a.C01"
            Else
                ' A non-blank ArySplit(4) replaces the whole filter. The from, where and order
                ' clauses are all built from it.
                mystrF = SetWhereStr_from(ArySplit(4))
                mystrW = SetWhereStr_where(ArySplit(4))
                mystrO = SetWhereStr_order(ArySplit(4))
                mycnStr = " Select a.A01 " & mystrF & mystrW & mystrO
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            ' Positions on the A01 given in AryStr(1). The position is taken from whatever Find
            ' returns for that value.
            myRS.DataSource = mydt1 : myRS.ResetBindings(False) : myRS.Position = myRS.Find("A01", AryStr(1))
            subShowData(True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the stock-image handler address for the current item and shows it in TxtHttp. Nothing
    ''' is done when TxtC01 is blank.
    ''' </summary>
    Private Sub show_picurl(Optional ByVal A3 As String = "")
        Dim picSTR, picURL As String
        If TxtC01.Text.Trim() = "" Then Exit Sub

        ' myS holds the first "_" and "-" positions in A01 and C01, in this order: A01 "_", C01
        ' "_", A01 "-", C01 "-". The largest position, meaning the separator found furthest right,
        ' decides how the image key is built.
        picSTR = "" : picURL = "" : Dim myS() As Integer = New Integer(3) {}
        myS(0) = TxtA01.Text.IndexOf("_")
        myS(1) = TxtC01.Text.IndexOf("_")
        myS(2) = TxtA01.Text.IndexOf("-")
        myS(3) = TxtC01.Text.IndexOf("-")

        Dim maxNumI As Integer = -1

        For i As Integer = 0 To UBound(myS)
            If myS(i) > maxNumI Then maxNumI = myS(i)
        Next

        ' Cases are tested in order, so when positions tie, the C01 cases win over the A01 cases.
        ' For example, with A01="AB-12" and C01="XYZ_7", myS is {-1,3,2,-1}. The maximum of 3
        ' matches myS(1), so picSTR becomes "XYZ[_]". C01 keys are cut at the separator, while A01
        ' keys keep the whole text.
        Select Case maxNumI
            Case -1 : picSTR = TxtC01.Text
            Case myS(1) : picSTR = TxtC01.Text & "[_]"
                picSTR = TxtC01.Text.Substring(0, TxtC01.Text.IndexOf("_")) & "[_]"
            Case myS(3) : picSTR = TxtC01.Text & "-"
                picSTR = TxtC01.Text.Substring(0, TxtC01.Text.IndexOf("-")) & "-"
            Case myS(0) : picSTR = TxtA01.Text & "[_]"
            Case myS(2) : picSTR = TxtA01.Text & "-"
            Case Else : picSTR = TxtC01.Text
        End Select
        picURL = ""

        ' Both query values are passed through EnCode before being placed in the address.
        picURL = String.Format("A01={0}&A02={1}", EnCode(PubMSCompUser), EnCode(picSTR))

        LinkhttpHelp.Text = fw("庫存圖")
        TxtHttp.Text = pubhttpRpMain & "3WebImage.ashx?" & picURL
        TxtHttp.Refresh()
    End Sub

    ''' <summary>
    ''' While editing (myDataFlag non-zero), double-clicking an item code or name cell opens the
    ''' item picker. It adds the chosen items and recalculates the totals. Outside editing,
    ''' double-clicking column 1 opens the item image, if one exists.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 2, 3
                If myDataFlag = 0 Then Exit Sub
                Dim AryStr() As String = Nothing
                Dim tb_1 As New DataTable
                Dim mystrW As String
                mystrW = ""
                If frmItemSelectAll.gHelp(AryStr, "0", "2", "", mystrW, PuWarehouse, False, , Me) = True Then
                    ITEMCodeAdd(AryStr)
                    SamMoney()
                End If
            Case 1 '圖檔
                If myDataFlag <> 0 Then Exit Sub
                ' The image file name is "Item" followed by the item code in column 2, inside the
                ' Image folder under Apppath.
                Dim imgstr As String = Apppath & "\Image\Item" & mydt2.Rows(e.RowIndex)(2)
                If My.Computer.FileSystem.FileExists(imgstr) Then frmLoadImage.gHelp(imgstr)
            Case Else
        End Select

    End Sub


    ''' <summary>
    ''' Colours the active cell by role. Item cells 2 and 3 get SelectColor. Quantity and price
    ''' cells 4 and 5 get UnLockColor and open for editing with their contents selected.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 2, 3 '函數參數欄
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            Case 4, 5 : DataGridView1.DefaultCellStyle.SelectionBackColor = UnLockColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1.BeginEdit(True)
            Case Else : DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Restores white backgrounds, undoing the colouring applied in CellEnter.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
        Select Case e.ColumnIndex
            Case 4, 5 : DataGridView1.BeginEdit(False)
        End Select
    End Sub
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated

        ' Clears the row error set by CellValidating once a cell passes validation.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object,
    ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
    Handles DataGridView1.CellValidating

        ' Blank input is allowed through here. CellValueChanged later turns a non-numeric value
        ' into 0.
        If myDataFlag = 0 Then Exit Sub
        If (e.FormattedValue.ToString.Length = 0) Then Exit Sub

        Dim headerText As String
        Select Case e.ColumnIndex
            Case 4 '數量
                If IsNumeric_X(e.FormattedValue.ToString()) = False Then
                    headerText = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    ' Setting e.Cancel keeps focus in the cell, and CancelEdit restores the
                    ' previous value before the message is shown.
                    DataGridView1.Rows(e.RowIndex).ErrorText = headerText : e.Cancel = True : DataGridView1.CancelEdit() : MsgBox_fw(headerText)
                Else
                End If
            Case 5 '單價
                If IsNumeric_X(e.FormattedValue.ToString()) = False Then
                    headerText = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = headerText : e.Cancel = True : DataGridView1.CancelEdit() : MsgBox_fw(headerText)
                Else
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the amount in column 6 equal to quantity times price, rounded to intRound, and then
    ''' updates the totals. For example, quantity 3 at price 4.5 gives 13.5.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 4, 5
                If IsNumeric(mydt2.Rows(e.RowIndex)(4)) = False Then mydt2.Rows(e.RowIndex)(4) = 0
                If IsNumeric(mydt2.Rows(e.RowIndex)(5)) = False Then mydt2.Rows(e.RowIndex)(5) = 0
                mydt2.Rows(e.RowIndex)(6) = RoundS(mydt2.Rows(e.RowIndex)(4) * mydt2.Rows(e.RowIndex)(5), intRound)
                SamMoney()
        End Select
    End Sub

    ''' <summary>
    ''' An empty handler still stops the grid from showing its own error dialog for formatting and
    ''' conversion errors.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    ''' <summary>
    ''' Column 0 works as a delete button for the current row, after a confirmation prompt. The
    ''' click is ignored when the grid holds only one row with a blank item code.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If (DataGridView1.CurrentCell.RowIndex < 0) Then Exit Sub
        If (mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(2).ToString().Trim = "") Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                With DataGridView1
                    If CDbl(CStr(MsgBox_fw(LanguageText("1219", "") & vbCrLf & vbCrLf & (mydt2.Rows(.CurrentRow.Index)(3) & "，") & "[" & mydt2.Rows(.CurrentRow.Index)(2).ToString().Trim() & "]", MsgBoxStyle.OkCancel))) = 1 Then
                        ' When only one row is left, it is blanked rather than removed, so the
                        ' grid always keeps one row ready for entry.
                        If mydt2.Rows.Count = 1 Then
                            mydt2.Rows(.CurrentRow.Index)(1) = Nothing
                            mydt2.Rows(.CurrentRow.Index)(2) = ""
                            mydt2.Rows(.CurrentRow.Index)(3) = ""
                            mydt2.Rows(.CurrentRow.Index)(4) = 0
                            mydt2.Rows(.CurrentRow.Index)(5) = 0
                            mydt2.Rows(.CurrentRow.Index)(6) = 0
                            mydt2.Rows(.CurrentRow.Index)(7) = 0
                        Else
                            mydt2.Rows.RemoveAt(.CurrentRow.Index)
                        End If
                        SamMoney()
                    End If
                End With
        End Select
    End Sub
End Class
