' Posts a month-end close for the chosen year/month into TBB158, deletes posted months, and lists
' months in a grid with their posting state. Load preselects the previous month and fills the
' grid. Button1 rebuilds TBB158 from TBB155, TBA140 and TBB154 through two working tables inside
' one transaction. Button3 deletes inside a transaction. Both delete every TBB158 row from the
' selected month onward and share AdoConn1.objCmd and its Transaction. A click on a grid status
' cell picks the month, runs one of the two handlers by its state, then reloads the grid with
' ShowGrid.
Imports System.Text

Public Class frmPostMonyClose
    Private Sub frmPostMonyClose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '這裡取系統設定:字體大小
        Call SetFontSize(Me)

        ' When titletype is true, the form name in brackets is put in front of the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        ComboYears.BackColor = UnLockColor
        ComboMoths.BackColor = UnLockColor
        ' The combos are filled first, because setting SelectedValue below only takes effect if a
        ' matching item already exists.
        Call ComboYear(Me.ComboYears)
        Call ComboMoth(Me.ComboMoths)
        Dim strSYear As String = "", strSMoth As String = ""
        Dim nowDate As Date = Date.Now()
        ' The fixed 7-character yyyy/MM text lets Left 4 and Right 2 split year and month, with
        ' the month zero-padded (e.g. "02"). In January, AddMonths also rolls the year back, so
        ' December of the prior year is chosen.
        Dim SelectDate As String = nowDate.AddMonths(-1).ToString("yyyy/MM", System.Globalization.CultureInfo.InvariantCulture)
        strSYear = Microsoft.VisualBasic.Left(SelectDate, 4)
        strSMoth = Microsoft.VisualBasic.Right(SelectDate, 2)
        ComboYears.SelectedValue = strSYear
        ComboMoths.SelectedValue = strSMoth
        Call ShowGrid() '資料顯示
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strSQL As String = ""
        Dim sbSql As New StringBuilder
        ' Months are kept as zero-padded yyyy/MM strings, so comparing them as text with A01
        ' orders them by date.
        Dim strSY2M As String = ComboYears.SelectedValue & "/" & ComboMoths.SelectedValue
        Dim strDataYM As String = "", strTb218 As String = ""

        ' This looks for any already-posted month later than the selected one. If none is found,
        ' posting goes ahead with no prompt. Otherwise the user must answer Yes, because those
        ' later months are about to be deleted.
        strSQL = String.Format(" select A01 from TBB158 where A01>{0}", SqlInsert(strSY2M, False))
        strDataYM = Trim(AdoConn1.GetData(AdoConn1, strSQL, False))

        If (strDataYM = "") OrElse (MsgBox_fw(strSY2M + " 之後【年月】已有過帳資料都將會刪除!!" + vbCrLf2 +
                                                          "重新拋轉" + strSY2M + "過帳資料?", MsgBoxStyle.YesNo, "") <> MsgBoxResult.No) Then
        Else
            Exit Sub
        End If
        ' The buttons are hidden while DoEvents pumps messages, so the user cannot start a second
        ' post or a delete in the middle of this one.
        Button1.Visible = False
        cmdClose.Visible = False
        Button3.Visible = False
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Application.DoEvents()
        Try
            With Me
                ' Every statement below runs through objCmd, so all of them share this transaction
                ' and are undone together on failure.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                ' Six matches the six ProgressBar increments that follow.
                ProgressBar1.Maximum = 6
                ProgressBar1.Value = 0
                Application.DoEvents()

                '過帳月結
                sbSql.Clear()
                'step.1 刪除要過帳年月
                strSQL = String.Format(" delete from TBB158 where A01>={0}", SqlInsert(strSY2M, False))
                ' The delete uses >=, so the selected month and every later month are removed.
                ' Only the selected month is rebuilt afterwards.
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                Application.DoEvents()

                'step.3 本期損益
                strSQL = " Select left(c.C01,7) as 年月,c.C04 as 倉庫,a.C01 as 科目碼,"
                ' The balance is a signed sum: rows with C02='a' add C03 and all others subtract
                ' it, e.g. 'a' 100 and 'b' 30 give 70. This SELECT INTO creates the working table
                ' from accounts of classes 1, 2 and 3, one row per month, warehouse and account.
                strSQL += "sum(" & ft_IIF("a.C02='a'", "a.C03", "-a.C03") & ") as 餘額"
                strSQL += ",b.C02 as 大項"
                strSQL += " into " + Ft_Tb("Up截止月資料_51902_Temp") + " from ((TBB155 a "
                strSQL += " inner join TBA140 b on a.C01=b.A01)"
                strSQL += " inner join TBB154 c on a.A01=c.A01)"
                strSQL += " where b.C02 in('1','2','3') "
                strSQL += " and left(c.C01,7)=" & SqlInsert(strSY2M, False)
                strSQL += " group by left(c.C01,7),c.C04,a.C01,b.C02"
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                Application.DoEvents()
                'step.4 累計盈虧
                strSQL = " insert into " + Ft_Tb("Up截止月資料_51902_Temp")
                ' Accounts of every other class are summed per month and warehouse into one row.
                ' That row is placed under the account code held in puAC_Ce_累計盈虧 and given class
                ' '3'.
                strSQL += " Select left(c.C01,7) as 年月,c.C04 as 倉庫,'" & AdoConn1.puAC_Ce_累計盈虧 & "' as 科目碼,"
                strSQL += "sum(" & ft_IIF("a.C02='a'", "a.C03", "-a.C03") & ") as 餘額"
                strSQL += ",'3' as 大項"
                strSQL += " from ((TBB155 a "
                strSQL += " inner join TBA140 b on a.C01=b.A01)"
                strSQL += " inner join TBB154 c on a.A01=c.A01)"
                strSQL += " where b.C02 not in('1','2','3')"
                strSQL += " and left(c.C01,7)=" & SqlInsert(strSY2M, False)
                strSQL += " group by left(c.C01,7),c.C04"
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                Application.DoEvents()

                ' The same other-class accounts are also inserted per account with their own
                ' class. They therefore appear both individually and rolled into the 累計盈虧 row.
                strSQL = " insert into " + Ft_Tb("Up截止月資料_51902_Temp")
                strSQL += " Select left(c.C01,7) as 年月,c.C04 as 倉庫,a.C01 as 科目碼,"
                strSQL += "sum(" & ft_IIF("a.C02='a'", "a.C03", "-a.C03") & ") as 餘額"
                strSQL += ",b.C02 as 大項 "
                strSQL += " from ((TBB155 a "
                strSQL += " inner join TBA140 b on a.C01=b.A01)"
                strSQL += " inner join TBB154 c on a.A01=c.A01)"
                strSQL += " where b.C02 not in('1','2','3') "
                strSQL += " and left(c.C01,7)=" & SqlInsert(strSY2M, False)
                strSQL += " group by left(c.C01,7),c.C04,a.C01,b.C02"
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                ' This regroups the working table so each month, warehouse, account and class has
                ' one row. For example, if the 累計盈虧 code was also posted directly as a class 1–3
                ' account, both amounts are summed here.
                strSQL = "select 年月,倉庫,科目碼,sum(餘額) as 餘額,大項 into " + Ft_Tb("Up截止月資料_51902")
                strSQL += " from " + Ft_Tb("Up截止月資料_51902_Temp") + " group by 年月,倉庫,科目碼,大項"
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                ProgressBar1.Value += 1
                Application.DoEvents()

                '區分看是放入餘額，還是負號放入淨額
                strSQL = " insert into TBB158 (A01,A02,A03,A04,A05,C01,C02,C03,C04,C05,C06,C07,C08)"
                ' Zero or positive balances are written as 借貸 'a' and negative ones as 'b' with
                ' the sign flipped, e.g. -250 becomes 'b' 250. A02 and A03 are empty and C03 is 0.
                ' C04 holds the current timestamp and C06 the login ID, which ShowGrid later shows
                ' as the poster.
                strSQL += " Select a.年月,'' as 公司,'' as 部門,a.倉庫,a.科目碼,a.借貸,sum(餘額) as 餘額,0 as 預算,"
                strSQL += SqlInsert(getDay_yyyy_MM_dd_HH_mm_ss(), False) & " as 時間,'',"
                strSQL += SqlInsert(PubLoginID, False) & ",'',0"
                strSQL += " from ("
                strSQL += " select 年月,倉庫,'a' as 借貸,科目碼,餘額,大項 from " + Ft_Tb("Up截止月資料_51902") + " where 餘額>=0"
                strSQL += " union all"
                strSQL += " select 年月,倉庫,'b' as 借貸,科目碼,(-1*餘額) as 餘額,大項 from " + Ft_Tb("Up截止月資料_51902") + " where 餘額<0"
                strSQL += " ) a"
                strSQL += " group by a.年月,a.倉庫,a.科目碼,a.借貸"
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                ProgressBar1.Value += 1
                Application.DoEvents()

                ' Both working tables are dropped inside the transaction, so a later run's SELECT
                ' INTO can create them again.
                strSQL = " drop table " + Ft_Tb("Up截止月資料_51902")
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                strSQL = " drop table " + Ft_Tb("Up截止月資料_51902_Temp")
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                ProgressBar1.Value += 1
                Application.DoEvents()

                ' Commit happens only after every step has succeeded. Until then, even the
                ' deletion of later months can be undone.
                AdoConn1.objCmd.Transaction.Commit()
                Call MsgBox_fw("過帳成功!! " + strSY2M, MsgBoxStyle.OkOnly, "")
            End With
        Catch ex As Exception
            ' Rollback also restores the TBB158 rows deleted in step 1. The message shows the
            ' runtime error text.
            AdoConn1.objCmd.Transaction.Rollback()
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            ' Finally restores the buttons and resets the progress bar whether posting succeeded,
            ' failed or was rolled back. The grid is not reloaded here.
            Button1.Visible = True
            cmdClose.Visible = True
            Button3.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strSQL As String = ""
        Dim sbSql As New StringBuilder
        Dim strSY2M As String = ComboYears.SelectedValue & "/" & ComboMoths.SelectedValue

        ' Unlike posting, deletion always asks for confirmation, even when no later months exist.
        If (MsgBox_fw(strSY2M + " 之後【年月】已有過帳資料都將會刪除!!" + vbCrLf2 +
                                      "是否刪除過帳資料?", MsgBoxStyle.YesNo, "") <> MsgBoxResult.No) Then
        Else
            Exit Sub
        End If

        cmdClose.Visible = False
        Try
            With Me
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

                sbSql.Clear()
                'step.1 刪除要過帳年月
                strSQL = String.Format(" delete from TBB158 where A01>={0}", SqlInsert(strSY2M, False))
                sbSql.AppendLine(strSQL)
                AdoConn1.objCmd.CommandText = strSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                AdoConn1.objCmd.Transaction.Commit()
                Call MsgBox_fw("刪除過帳成功!! " + strSY2M, MsgBoxStyle.OkOnly, "")
            End With
        Catch ex As Exception
            ' On failure nothing is deleted. The close button is shown again in Finally.
            AdoConn1.objCmd.Transaction.Rollback()
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            cmdClose.Visible = True
        End Try

    End Sub

    Private Sub ShowGrid(Optional ByVal reload As Boolean = False)
        Dim dIndex As Int16 = 0
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim strShowMSG As String = ""
        Dim sbSql As New StringBuilder
        Dim StartDate As String = ""
        Dim StartNowDate As String = ""
        Try
            Dim nowDate As Date = Date.Now()
            ' By default the grid shows months from one year ago up to the current month.
            StartDate = nowDate.AddYears(-1).ToString("yyyy/MM", System.Globalization.CultureInfo.InvariantCulture)
            nowDate = Date.Now()
            StartNowDate = nowDate.ToString("yyyy/MM", System.Globalization.CultureInfo.InvariantCulture)

            Dim strMaxPostDate As String = ""

            strSQL = " select max(A01) from TBB158"
            strMaxPostDate = AdoConn1.GetDataNotTry(AdoConn1, strSQL)

            ' If the latest posted month is older than that start, the range is widened back to
            ' it. If nothing has been posted at all, the range starts at the earliest voucher
            ' month in TBB154.
            If (strMaxPostDate.Trim <> "") Then
                If (StartDate > strMaxPostDate) Then
                    StartDate = strMaxPostDate
                End If
            Else
                strSQL = " select min(left(C01,7)) from TBB154"
                strMaxPostDate = AdoConn1.GetDataNotTry(AdoConn1, strSQL)
                If (strMaxPostDate.Trim <> "") Then
                    StartDate = strMaxPostDate
                End If
            End If

            dt.Clear()
            sbSql.Clear()
            ' Leftover working tables are dropped first, because SELECT INTO fails when the target
            ' table already exists.
            sbSql.AppendLine(" drop table " + Ft_Tb("OutClose_210414"))
            sbSql.AppendLine(" drop table " + Ft_Tb("OutClose_Temp_210414"))
            Exec_Sql(AdoConn1, sbSql, 0, False, "")

            sbSql.Clear()
            ' There is one row per posted month with CloseType '1'. CloseUser joins the latest C04
            ' timestamp with the latest user name found in TBA002 for C06.
            strSQL = " Select a.A01,'1' as CloseType,MAX(a.C04)+' '+MAX(b.C01) as CloseUser"
            strSQL += " into " + Ft_Tb("OutClose_210414") + " from TBB158 a "
            strSQL += " left join TBA002 b on a.C06=b.A01"
            strSQL += " group by a.A01"
            sbSql.AppendLine(strSQL)

            ' Every month that has vouchers within the range is collected as unposted (CloseType
            ' '0').
            strSQL = " select LEFT(C01,7) as A01,'0' as CloseType "
            strSQL += " into " + Ft_Tb("OutClose_Temp_210414") + " from TBB154 "
            strSQL += " where left(C01,7) between '" & StartDate & "' and '" & StartNowDate & "'"
            strSQL += " group by LEFT(C01,7)"
            sbSql.AppendLine(strSQL)

            ' The left join with "b.A01 is null" adds only months that have no posted row, so each
            ' month appears once, and posted takes priority.
            strSQL = " insert into " + Ft_Tb("OutClose_210414") + "(A01,CloseType,CloseUser)"
            strSQL += " select a.A01,a.CloseType,'' from  " + Ft_Tb("OutClose_Temp_210414") + " a "
            strSQL += " left join " + Ft_Tb("OutClose_210414") + " b on a.A01 =b.A01"
            strSQL += " where b.A01 is null"
            sbSql.AppendLine(strSQL)
            Exec_SqlMSAC(AdoConn1, sbSql, False, Nothing, Nothing)
            strSQL = " select A01,CloseType,"
            ' CloseShow is the button text in column 2 that CellContentClick responds to.
            strSQL += ft_IIF("CloseType='1'", "'已過帳'", "'(未過帳)'") & " as CloseShow,"
            strSQL += " CloseUser from " + Ft_Tb("OutClose_210414") + " order by A01"
            dt = AdoConn1.GetDataTable(AdoConn1, strSQL, strShowMSG)

            DataGridView1.DataSource = dt
            With DataGridView1
                .RowHeadersWidth = 25 '因為要在資料錯誤時顯示"!" ，所以設大一點以免顯示不完全
                .Columns(0).HeaderText = "年月"
                ' CloseType is hidden but still read by name when rows are clicked and selected.
                .Columns(1).Visible = False
                .Columns(2).HeaderText = "過帳狀態"
                .Columns(3).HeaderText = "過帳人"

                Call fw_gridhand(DataGridView1)
                For dIndex = 0 To .ColumnCount - 1
                    .Columns(dIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(dIndex).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            ' The working tables are dropped once their data is in dt.
            sbSql.Clear()
            sbSql.AppendLine(" drop table " + Ft_Tb("OutClose_210414"))
            sbSql.AppendLine(" drop table " + Ft_Tb("OutClose_Temp_210414"))
            Exec_Sql(AdoConn1, sbSql, 0, False, "")

            Try
                Dim drIndex As Int16 = 0
                ' This scans from the last row up to find the latest posted month, then points at
                ' the row after it, the next month to post. If no month is posted, drIndex stays 0
                ' (the first row). If the last row is posted, the index is clamped to the last
                ' row.
                For dIndex = dt.Rows.Count - 1 To 0 Step -1
                    If (Trim(dt.Rows(dIndex).Item("CloseType")) = "1") Then
                        drIndex = dIndex + 1
                        Exit For
                    End If
                Next

                If (drIndex >= 0) Then
                    If (drIndex > dt.Rows.Count - 1) Then
                        DataGridView1.Item(2, dt.Rows.Count - 1).Selected = True
                    Else
                        DataGridView1.Item(2, drIndex).Selected = True
                    End If
                End If


            Catch ex As Exception

            End Try
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' The CloseShow cells are turned into buttons after each data bind, because rebinding
        ' recreates them as text cells.
        Call pri_dg_type_btn(Me.DataGridView1, "CloseShow", "CloseType", True)
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' DataGridView中必定要有DataError事件，原因不明，為了避免出現錯誤訊息。故寫空程式
    End Sub
    ''' <summary>
    ''' For every row, a strCellName cell is swapped for a new button or text box cell when the
    ''' column's cell type differs. Errors in the button branch are ignored.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView, ByRef strCellName As String, ByVal strValueName As String, Optional ByVal bolbtn As Boolean = True)
        Dim im As Integer = 0
        Dim drData As DataGridViewRow

        For im = 0 To dg.Rows.Count - 1
            drData = dg.Rows(im)
            If ((bolbtn = True)) Then
                Try
                    If (dg.Columns(strCellName).CellType.Name <> "DataGridViewButtonCell") Then
                        dg.Item(strCellName, im) = New DataGridViewButtonCell
                    End If
                Catch ex As Exception

                End Try
            Else
                If (dg.Columns(strCellName).CellType.Name <> "DataGridViewTextBoxCell") Then
                    dg.Item(strCellName, im) = New DataGridViewTextBoxCell
                End If
            End If
        Next
    End Sub
    Private Sub DataGridView1_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If (e.RowIndex < 0) Then
            Exit Sub
        End If

        ' Column 2 is CloseShow (A01, CloseType, CloseShow, CloseUser).
        Select Case e.ColumnIndex
            Case 2
                If (Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("CloseType").Value) = "") Then
                    Exit Sub
                End If

                If (Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A01").Value) = "") Then
                    Exit Sub
                End If
                Dim strYear As String = Microsoft.VisualBasic.Left(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A01").Value), 4)
                Dim strMoth As String = Microsoft.VisualBasic.Right(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A01").Value), 2)
                ComboYears.SelectedValue = strYear
                ComboMoths.SelectedValue = strMoth

                ' A posted month is deleted through Button3_Click and an unposted month is posted
                ' through Button1_Click. Each shows its own confirmation, and the grid is reloaded
                ' afterwards even if the user cancels.
                If (Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("CloseType").Value) = "1") Then
                    Call Button3_Click(Button3, System.EventArgs.Empty)
                Else
                    Call Button1_Click(Button1, System.EventArgs.Empty)
                End If

                '之後再顯示
                ShowGrid()

        End Select

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the help entry keyed "ACC6-1".
        Call frmHelp.gHelp("ACC6-1", "", "")
    End Sub
End Class
