' Code-behind for a stock transfer form. It edits, cancels and saves transfer headers in TBB107,
' which are cached in mydt1 and shown through the binding myRS. Edit reloads the current row from
' the database and unlocks the fields. Save checks the input and then, in one transaction, writes
' the stock entries, the header, the detail rows and an optional log, and rolls all of it back on
' any failure. myDataFlag carries the mode between the handlers: 1 means insert and 2 means
' update.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmTransferMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the rows of the header list behind myRS. Rows.Find is used on it with the A01 text, so
    ''' it needs a primary key on that column.
    ''' </summary>
    Dim mydt1 As DataTable
    ''' <summary>
    ''' Keeps the list query after a save so it can be run again. An update reuses it, and any other
    ''' save rebuilds it first.
    ''' </summary>
    Dim mycnStr As String

    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        ' With nothing in the list there is no current record, so the handler does nothing.
        If myRS.Count <= 0 Then
            Exit Sub
        End If
        Dim tmpStr As String
        Dim i As Short = -1
        Dim myMax As Short
        Dim mydt As New DataTable

        Try
            ' This is the row's position in the cached table. The columns below are copied into
            ' that row so the form shows the current database values before editing.
            i = mydt1.Rows.IndexOf(mydt1.Rows.Find(TxtA01.Text))
            tmpStr = " select * from TBB107 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False)
            AdoConn1.objCmd.CommandText = tmpStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            If mydt.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                ' The columns are copied by position, so both tables need the same column order.
                ' For example, eight columns give myMax = 7 and copy indices 0 to 7.
                myMax = mydt.Columns.Count - 1
                For ic As Short = 0 To myMax
                    mydt1.Rows(i).Item(ic) = mydt.Rows(0).Item(ic)
                Next ic
                myRS.DataSource = mydt1
                myRS.ResetBindings(False)
            End If
            subShowData(True)

            ' The update mode is set before the checks below. If any check raises, the Catch block
            ' sets the flag back, so Save will not treat the record as being edited.
            myDataFlag = 2

            ' An empty string means the record may be changed. Any other text is the reason it
            ' cannot be, and it is raised as the error.
            tmpStr = ChackDataDelete()
            If Trim(tmpStr) <> "" Then
                Err.Description = tmpStr
                Err.Raise(1)
            End If
            ' The transfer date is checked against the closing date of both the outgoing and the
            ' incoming site. The message comes back through tmpStr.
            If Not CheckCloseDate(Me.ComboC02.SelectedValue & "", TxtC01.Text, tmpStr, "") Then
                Err.Description = tmpStr
                Err.Raise(1)
            End If
            If Not CheckCloseDate(Me.ComboC03.SelectedValue & "", TxtC01.Text, tmpStr, "") Then
                Err.Description = tmpStr
                Err.Raise(1)
            End If
            ' The fields are unlocked only after every check has passed.
            UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            myDataFlag = False
        Finally
            mydt.Dispose()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel leaves insert or update mode, shows the bound row again and locks the fields.
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            subShowData(True)
            Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        Dim tmpErr As String = ""
        Dim myA01 As String = ""
        Dim myXX As String
        Dim myH1 As String
        Dim myStr As String = ""
        Dim myErr As String = ""
        Dim myLogDt As DataTable
        Try
            ' A new record has no number yet, so this literal text fills the box until NumberMY
            ' gives the real number inside the transaction.
            If myDataFlag = 1 Then TxtA01.Text = "自動編號"
            tmpErr = ChackDataDelete()
            If Trim(tmpErr) <> "" Then
                Err.Description = tmpErr
                Err.Raise(1)
            End If
            ' Commits any grid cell still being edited before the checks and writes read the grid.
            DataGridView1.EndEdit()
            ' The messages from each check are added together so the user sees every problem at
            ' once before anything is raised.
            tmpErr = ChackFun.ChackDay(TxtC01.Text, "日期", True)
            tmpErr = tmpErr & ChackFun.ChackData(TxtC05.Text, "備註", 255, False)
            tmpErr = tmpErr & ChackFun.ChackData(TxtC04.Text, "調撥人員", Col有效日, False)
            tmpErr = tmpErr & ChackFun.ChackData(Me.ComboC02.SelectedValue & "", "調出據點", 5, True)
            tmpErr = tmpErr & ChackFun.ChackData(Me.ComboC03.SelectedValue & "", "調入據點", 5, True)
            If TxtC04.Text.Trim = "" Then
                tmpErr = tmpErr & "請輸入調撥人員。"
            Else
                ' The staff code must exist in TBA007. When it does, the box takes the value
                ' stored there.
                myXX = " select Top 1 A01 from TBA007 Where A01=" & SqlInsert(TxtC04.Text, False) & ""
                myA01 = Fun_GetData(AdoConn1, myXX, False)
                If myA01.Trim = "" Then
                    tmpErr = tmpErr & "員工代號不存在!!" & strNewLine2 & "請至【員工】確認您有【" &
                                    TxtC04.Text.Trim & "】此員工。"
                Else
                    TxtC04.Text = myA01
                End If
            End If
            myXX = " select Top 1 C07 from TBA106 Where A01=" & SqlInsert(ComboC02.SelectedValue, False) & ""
            myA01 = Fun_GetData(AdoConn1, myXX, False)
            ' A C07 of "N" on the outgoing site's TBA106 row means the site may not send stock.
            If myA01.Trim = "N" Then
                tmpErr = tmpErr & "調出據點(" & ComboC02.Text & ")!!不可以,調出." & strNewLine2 & "如要調撥,請至據點設定中調整相關設定."
            End If
            If tmpErr <> "" Then
                Err.Description = tmpErr
                Err.Raise(1)
            End If
            If Not CheckCloseDate(Me.ComboC02.SelectedValue & "", TxtC01.Text, tmpErr, "") Then
                Err.Description = tmpErr
                Err.Raise(1)
            End If
            If Not CheckCloseDate(Me.ComboC03.SelectedValue & "", TxtC01.Text, tmpErr, "") Then
                Err.Description = tmpErr
                Err.Raise(1)
            End If
            ' This check runs only after the close-date checks.
            If ComboC02.SelectedValue = ComboC03.SelectedValue Then
                Err.Description = "調撥 出/入 據點不能是同一個。"
                Err.Raise(1)
            End If
            myStr = ""
            Try
                '---如果Commit之前程式停頓，SQL Server將LogOut而結束Transaction，此時資料不會被update.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                ' Both stock calls run first in the transaction and use the current A01 text. They
                ' run before the header row is written.
                If fun_whstock(AdoConn1, "TBB108", "TBB108", True, 1, TxtA01.Text, "", myErr) = False Then
                    Err.Description = myErr
                    Err.Raise(1)
                End If

                If fun_whstock_GS(AdoConn1, "TBB108GS", "TBB108GS", TxtC01.Text, 1, TxtA01.Text, myErr) = False Then
                    Err.Description = myErr
                    Err.Raise(1)
                End If


                If myDataFlag = 1 Then
                    ' The new number is made from the transfer date and written back to the box.
                    ' Later steps and the reload use it.
                    myA01 = NumberMY(AdoConn1, "TBB107", "A01", TxtC01.Text, False)
                    TxtA01.Text = myA01
                    myH1 = " A01,C01,C02,C03,C04,C05,C06,C07"
                    myStr = " insert into TBB107 (" & myH1 & ") values ("
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(TxtA01.Text, False))
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(TxtC01.Text, False))
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(ComboC02.SelectedValue, False))
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(ComboC03.SelectedValue, False))
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(TxtC04.Text, False))
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(TxtC05.Text, False))
                    ' C06 and C07 name the transfer request that 申請轉入 took in (empty otherwise); the update leaves them untouched.
                    myStr = myStr & String.Format("{0},", Fun_Days.SqlInsert(priAliNo, False))
                    myStr = myStr & String.Format("{0})", Fun_Days.SqlInsert(If(priAliNo = "", "", PuTBB107申請單), False))
                End If
                ' An update rewrites only C01 to C05. A01, C06 and C07 stay as they were.
                If myDataFlag = 2 Then
                    myStr = " Update TBB107 set "
                    myStr = myStr & String.Format("C01={0},", Fun_Days.SqlInsert(TxtC01.Text, False))
                    myStr = myStr & String.Format("C02={0},", Fun_Days.SqlInsert(ComboC02.SelectedValue, False))
                    myStr = myStr & String.Format("C03={0},", Fun_Days.SqlInsert(ComboC03.SelectedValue, False))
                    myStr = myStr & String.Format("C04={0},", Fun_Days.SqlInsert(TxtC04.Text, False))
                    myStr = myStr & String.Format("C05={0}", Fun_Days.SqlInsert(TxtC05.Text, False))
                    myStr = myStr & " Where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False)
                End If
                AdoConn1.objCmd.CommandText = myStr
                AdoConn1.objCmd.ExecuteNonQuery()
                ' This runs only for a new record made from a request, and only after the header
                ' insert succeeds. It marks that TBB109 request.
                If myDataFlag = 1 AndAlso priAliNo <> "" Then SqlExecP(AdoConn1, "update TBB109 set C07='1' where A01=?", priAliNo)
                '-----------------------------------------------------DtillUpdate---------------------------------------------------------
                If DtillUpdate(AdoConn1, myErr) = False Then
                    Err.Description = myErr
                    Err.Raise(1)
                End If
                myStr = ""
                ' When PuC24 is "B", the stock checks run after the writes, so they see the new
                ' quantities. Any shortage message raises, and the transfer is rolled back.
                If PuC24 = "B" Then
                    If CkStack(AdoConn1, "TBB107", TxtA01.Text.Trim, myStr, False, "出貨據點:") Then
                        If myStr <> "" Then
                            Err.Description = myStr
                            Err.Raise(1)
                        End If
                    End If
                    If Ck_批號_有效日_庫存(AdoConn1, "TBB108GS", TxtA01.Text, myStr, myErr) = False Then  '檢查批號及有效日庫存是否足夠
                        Err.Description = myErr
                        Err.Raise(1)
                    Else
                        If myStr.Trim <> "" Then
                            Err.Description = myStr
                            Err.Raise(1)
                        End If
                    End If
                    ' This extra stock check runs only when an existing transfer is edited.
                    If myDataFlag = 2 Then
                        If fun_CkStackedit(AdoConn1, "TBB107", TxtA01.Text.Trim, pub_Update, myErr, "") = True Then
                            If myErr <> "" Then
                                Err.Description = myErr
                                Err.Raise(1)
                            End If
                        End If
                    End If
                End If
                '************************(紀錄LOG)
                If PuC41 = "Y" Then
                    ' With PuC41 set to "Y", only edits are logged. New records are not.
                    If myDataFlag <> 1 Then
                        myLogDt = Nothing
                        funLog(pufunLog_調撥單, TxtA01.Text.Trim _
                          , 0, 0, fw("E|調出:") & ComboC02.Text & fw(" 調入:") & ComboC03.Text & fw(" 人員:") & Label3.Text, ComboC02.SelectedValue, "", "", "", myLogDt, "")
                    End If
                End If

                '***(將暫存檔資料寫入  TB_ADOX 及 TB_ADOX_TMP_L01 中)**
                Pub_Free_Sellp(AdoConn1)
                ' Nothing above is saved until this commit.
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' After the rollback the error is raised again, so the outer Catch shows it and
                ' the form stays in its current mode.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            ' The list is filled again from the database so it shows what was saved.
            mydt1.Clear()
            ' An update reuses the earlier query. Any other save builds the list query again.
            If myDataFlag <> 2 Then mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            myDataFlag = False
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' The binding moves to the saved record by A01. For an insert, that is the number just
            ' created.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(TxtA01.Text))
            subShowData(True)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
