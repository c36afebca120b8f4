' Checks a registered account and password against a remote account table, then converts this
' installation in one of two ways. One way only changes the account's module and licence rows and
' keeps the local data. The other empties the tables of the database opened with AdoAccess_ConnStr
' and copies every user table into it from the shared AdoConn1 connection. Button1_Click drives
' the whole path over three connections: tmpAdoConn for the remote account tables, qtmpAdoConn as
' the copy target and AdoConn1 as the copy source. Failures set Err.Description and raise, and one
' outer Catch reports them, adding the table and column held in err_tb and err_col during the
' copy.
Imports DorroVia.Fun_Days
Public Class frmMainMsToAs
    ''' <summary>
    ''' Name of the table whose rows were being copied; it is set only inside the row-copy loop, and
    ''' a non-empty value makes the outer Catch show the detailed copy-failure messages.
    ''' </summary>
    Private err_tb As String = ""
    ''' <summary>
    ''' Column being turned into an insert value at the moment of failure, shown next to err_tb in
    ''' the error message.
    ''' </summary>
    Private err_col As String = ""

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmMainAsToMS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainAsToMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true, the form's own name in brackets is put before the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        Call Fun_frmAuto.SetFontSize(Me)
        ' The account box starts with PubMSCompUser, so the user usually only types the password.
        TxtUSER.Text = PubMSCompUser
        TxtUSER.ReadOnly = False
        TxtUSER.BackColor = LockColor
        TxtPW.BackColor = UnLockColor
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty or blank password stops here, before any connection is opened.
        If TxtPW.Text.Trim = "" Then
            Call MsgBox_fw("請輸入密碼", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim tmpAdoConn As ClassMSDB = Nothing
        Dim qtmpAdoConn As EZTSlogic.ClassDB = Nothing
        Dim qtmpAdoConnErrStr As String = ""
        Dim tmpAdo80COMPNO As String, tmpAdo80COMPNO_ACCESS As String, tmpAdo80COMPNO_MS As String
        Dim markstr As String = ""
        Dim EZMODEBUY As String = ""
        Dim markDt As New DataTable
        Dim tmpDt As New DataTable
        Dim tmpdt2 As New DataTable
        Dim tmpdt3 As New DataTable
        Dim ERRMSG As String
        Dim AddSql As New Text.StringBuilder
        Dim AddSql2 As New Text.StringBuilder

        ' The run button is disabled and the close button hidden so the conversion cannot be
        ' started twice or interrupted; the Finally block restores both.
        Button1.Enabled = False
        Button2.Visible = False
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        ProgressBar1.Maximum = 0
        ProgressBar2.Maximum = 0

        Dim tmpAdoConnErrStr As String = ""

        Try
            ' OpenDB is called without a connection string here, so tmpAdoConn reaches the
            ' database that holds the account tables; the error text is copied into Err so the
            ' raise carries it to the outer Catch.
            If Not OpenDB(tmpAdoConn, tmpAdoConnErrStr) Then
                Err.Description = tmpAdoConnErrStr
                Err.Raise(1)
            End If

            AddSql.Clear()
            AddSql.AppendLine("Select a.授權數量,a.申裝密碼,a.贈品 from cardhome.dbo.EZ申裝資料 a ")
            ' The typed account is passed through SqlInsert before it goes into the query text.
            AddSql.AppendLine(String.Format(" where 申裝帳號 = {0}", Fun_Days.SqlInsert(TxtUSER.Text, False)))
            tmpAdoConn.objCmd.CommandText = AddSql.ToString
            tmpAdoConn.objAdapt.SelectCommand = tmpAdoConn.objCmd
            tmpAdoConn.objAdapt.Fill(tmpDt)

            ' No matching account row gives one of two messages: ck_inside_account decides whether
            ' the entry is an employee account inside the software or simply a wrong enterprise
            ' account.
            If tmpDt.Rows.Count <= 0 Then
                If Fun_App.ck_inside_account(TxtUSER.Text) Then
                    Err.Description = TxtUSER.Text & " 該帳號為軟體內的員工帳號，" & strNewLine2 & _
                                      "請輸入當初您在EzTooL網頁上註冊的企業帳號。" & strNewLine2 & _
                                      "(EzTooL團隊以此帳號來視別用戶身份)"
                Else
                    Err.Description = "企業帳號輸入錯誤，請輸入當初您在EzTooL網頁上註冊的企業帳號。" & strNewLine2 & _
                                      "(EzTooL團隊以此帳號來視別用戶身份)"
                End If

                Err.Raise(1)
            Else
                ' Both the stored and the typed password are trimmed before comparing, so
                ' surrounding spaces do not matter.
                If Fun_App10.Trim(tmpDt.Rows(0).Item("申裝密碼")) <> TxtPW.Text.Trim Then
                    Err.Description = "密碼錯誤!!"
                    Err.Raise(1)
                End If
                ' Appending "" turns a DBNull 贈品 into an empty string; only the value "A" changes
                ' the ezmodebuy argument later.
                EZMODEBUY = tmpDt.Rows(0).Item("贈品") & ""
            End If

            ' Reset also drops the columns, so the later table-list query fills tmpDt with its own
            ' schema instead of the account query's columns.
            tmpDt.Clear()
            tmpDt.Reset()

            ' qtmpAdoConn is the copy target, opened with AdoAccess_ConnStr.
            If Not OpenDB(qtmpAdoConn, qtmpAdoConnErrStr, AdoAccess_ConnStr) Then
                Err.Description = qtmpAdoConnErrStr
                Err.Raise(1)
            End If

            AddSql.Clear()
            AddSql.AppendLine(" select C06 from TBA021")
            ' C06 of the target's TBA021 is compared below with C06 of the current database.
            tmpAdo80COMPNO_ACCESS = Fun_GetData(qtmpAdoConn, AddSql.ToString, False)

            AddSql.Clear()
            AddSql.AppendLine(" select C06,C07 from TBA021")
            ERRMSG = ""
            ' The current database is read through AdoConn1; row 0 must exist, and its C07 becomes
            ' tmpAdo80COMPNO, the account key used by every later account update instead of the
            ' typed account.
            Dim tmpDt5 As DataTable = AdoConn1.GetDataTable(AdoConn1, AddSql.ToString, ERRMSG)
            If ERRMSG.Trim <> "" Then
                Err.Description = ERRMSG
                Err.Raise(1)
            End If
            tmpAdo80COMPNO_MS = tmpDt5.Rows(0)("C06").ToString
            tmpAdo80COMPNO = tmpDt5.Rows(0)("C07").ToString

            ' The message treats differing trimmed C06 values as a version mismatch, and this
            ' branch upgrades instead of converting.
            If tmpAdo80COMPNO_ACCESS.Trim <> tmpAdo80COMPNO_MS.Trim Then
                ERRMSG = " " & pub_單Name & "版本 與 雲端版不符" & vbNewLine & _
                         vbNewLine & _
                         " 即將升級" & pub_單Name & "." & vbNewLine & _
                         vbNewLine
                Call MsgBox_fw(ERRMSG, MsgBoxStyle.OkOnly, "")

                ' The global database type and number are switched, and AdoConn1 is replaced by a
                ' connection to the target, before the upgrade routine runs.
                PubDBType = "ACCESS"
                PcnMinDBNo = tmpAdo80COMPNO_ACCESS

                AdoConn1.Close()
                AdoConn1 = Nothing
                If Not OpenDB(AdoConn1, qtmpAdoConnErrStr, AdoAccess_ConnStr) Then
                    Err.Description = "無法啟動" & pub_單Name & "，可能為安裝目錄下的hieasy.mdf檔案遺失、損毀，" & vbCrLf2 & _
                                     "請將正確的hieasy.mdf檔覆蓋回安裝目錄。" & vbCrLf2 & _
                                     "或是防毒軟體阻擋 " & pub_單Name & " 執行。"
                    Err.Raise(1)
                End If
                ' The upgrade receives the remote account connection.
                frmMain.subMainDBUp(tmpAdoConn)

                ERRMSG = " " & pub_單Name & "「已升級成功」" & vbNewLine & _
                         vbNewLine & _
                         " 系統將會自動關閉." & vbNewLine & _
                         vbNewLine & _
                         " 請重新啟動系統後,再次執行." & vbNewLine & _
                         vbNewLine & _
                         " 資料轉至 [" & pub_單Name & "]即可."

                Call MsgBox_fw(ERRMSG, MsgBoxStyle.OkOnly, "")
                ' The message shown just before tells the user the system will close and must be
                ' restarted.
                Call END1(False, "", Me)

            End If

            ' Lets the form repaint after the dialogs before the next prompt.
            System.Windows.Forms.Application.DoEvents()

            ' Unchecked means keep the local data and change only the account records.
            If Not CheckBox1.Checked Then

                ERRMSG = "即將把企業版轉換成" & pub_單Name & vbNewLine & vbNewLine & _
                         "，並保留您原本【" & pub_單Name & " / 試用版】的資料，不會將企業版資料轉入，是否立即執行轉換？"

                ' Only OK continues; Cancel skips to Return with nothing changed.
                If CStr(MsgBox_fw(ERRMSG, MsgBoxStyle.OkCancel, PuMsgHand)) = vbOK Then
                    Try
                        ' Only the remote connection is in a transaction on this path.
                        tmpAdoConn.objCmd.Transaction = tmpAdoConn.Cn.BeginTransaction
                        AddSql.Clear()
                        ' Both XYZ003 and XYZ005 rows are removed first, so ezmodebuy adds XYZ005
                        ' to a clean state.
                        AddSql.AppendLine(" Delete cardhome.dbo.EZ用戶模組 where 申裝帳號=" & Fun_Days.SqlInsert(tmpAdo80COMPNO, False) & " and 模組代碼 in ('XYZ003','XYZ005')")

                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()
                        AddSql.Clear()
                        ' For example, 贈品 = "A" passes '2', while an empty 贈品 passes '1'.
                        If EZMODEBUY = "A" Then
                            AddSql.AppendLine("exec cardhome.dbo.ezmodebuy  " & Fun_Days.SqlInsert(tmpAdo80COMPNO, False) & ",'XYZ005','2'")
                        Else
                            AddSql.AppendLine("exec cardhome.dbo.ezmodebuy  " & Fun_Days.SqlInsert(tmpAdo80COMPNO, False) & ",'XYZ005','1'")
                        End If

                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()
                        AddSql.Clear()
                        ' The account row is reset to type B, database EZ, a licence date of
                        ' 1900/01/01, an empty version code and one licence.
                        AddSql.AppendLine("update cardhome.dbo.EZ申裝資料 set")
                        AddSql.AppendLine("申裝類別='B',")
                        AddSql.AppendLine("DBNAME='EZ',")
                        AddSql.AppendLine("授權期限='1900/01/01',")
                        AddSql.AppendLine("版本代碼='',")
                        AddSql.AppendLine(" 授權數量 = 1")
                        AddSql.AppendLine("where 申裝帳號=" & Fun_Days.SqlInsert(tmpAdo80COMPNO, False))

                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()

                        ' Deleting the file is outside the database transaction, so a later
                        ' rollback does not bring it back.
                        If My.Computer.FileSystem.FileExists(Apppath & "\" & "hisys.dll") Then My.Computer.FileSystem.DeleteFile(Apppath & "\" & "hisys.dll")

                        tmpAdoConn.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        ' Inside a Catch the Err object holds the caught exception, so the
                        ' re-raise carries its message to the outer Catch.
                        tmpAdoConn.objCmd.Transaction.Rollback()

                        Err.Description = Err.Description

                        Err.Raise(1)
                    End Try

                    Call Fun_Days.MsgBox_fw("成功轉換成「" & pub_單Name & "」，系統即將關閉，請重新開啟。", MsgBoxStyle.OkOnly, "")
                    Call END1(False, "", Me)
                End If
            Else

                ' Checked means the target's data is deleted and replaced by a full copy of the
                ' current database.
                ERRMSG = " 【" & pub_單Name & " / 試用版】資料將會全部刪除，將會轉入企業版全部資料。" & vbNewLine & vbNewLine & _
                         " 如想保存【" & pub_單Name & " / 試用版】原始資料，" & vbNewLine & vbNewLine & _
                         " 可先複製安裝目錄下的hieasy.mdf檔案再，執行轉換" & vbNewLine & vbNewLine & _
                         " 是否立即執行轉換？"

                If CStr(MsgBox_fw(ERRMSG, MsgBoxStyle.OkCancel, PuMsgHand)) = vbOK Then

                    Try
                        ' Each connection gets its own transaction, and all three are committed
                        ' together after the copy and the account changes.
                        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                        tmpAdoConn.objCmd.Transaction = tmpAdoConn.Cn.BeginTransaction
                        qtmpAdoConn.objCmd.Transaction = qtmpAdoConn.Cn.BeginTransaction

                        AddSql.Clear()
                        ' The account key is written into the target's TBA021 with single quotes
                        ' doubled.
                        AddSql.AppendLine("Update TBA021 Set C07='" & tmpAdo80COMPNO.Replace("'", "''") & "'")
                        qtmpAdoConn.objCmd.CommandText = AddSql.ToString
                        qtmpAdoConn.objCmd.ExecuteNonQuery()


                        AddSql.Clear()
                        ' The system catalogs of the source list its user tables, one row per
                        ' table because of the grouping, without the listed tables, which are
                        ' neither emptied nor copied.
                        AddSql.AppendLine("select Table_Name=b.name")
                        AddSql.AppendLine("from sysColumns a")
                        AddSql.AppendLine("left join sysObjects b on a.id=b.id")
                        AddSql.AppendLine("left join systypes c on a.xtype=c.xtype and c.name<>'sysname'")
                        AddSql.AppendLine("where b.xtype='U' and b.Name not in('TBA021','TBA022','TBA023','TBB142','TBB143','dtproperties','TBC012','ImageTableCache','ImageTable')")
                        AddSql.AppendLine("Group by b.Name")

                        AdoConn1.objCmd.CommandText = AddSql.ToString
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(tmpDt)

                        ' Each table advances the bar once when emptied and once when copied: 5
                        ' tables give a maximum of 11, and the value ends at 10.
                        ProgressBar1.Maximum = tmpDt.Rows.Count * 2 + 1
                        ' The first pass empties every target table before any row is inserted.
                        For i As Integer = 0 To tmpDt.Rows.Count - 1
                            AddSql.Clear()
                            AddSql.AppendLine(String.Format("Delete From {0}", tmpDt.Rows(i).Item("Table_Name")))

                            qtmpAdoConn.objCmd.CommandText = AddSql.ToString
                            qtmpAdoConn.objCmd.ExecuteNonQuery()
                            ProgressBar1.Value += 1
                            ' Yielding to the message loop every tenth step keeps the window
                            ' responsive without slowing each step.
                            If ProgressBar1.Value Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                        Next

                        For i As Integer = 0 To tmpDt.Rows.Count - 1
                            AddSql.Clear()
                            ' Column names and type names come back sorted by column name, and
                            ' that same order is used for the column list and for the values.
                            AddSql.AppendLine("select Table_Name=b.name, Column_Name=a.name, Column_Type=c.name")
                            AddSql.AppendLine("from sysColumns a")
                            AddSql.AppendLine("left join sysObjects b on a.id=b.id")
                            AddSql.AppendLine("left join systypes c on a.xtype=c.xtype and c.name<>'sysname' ")
                            AddSql.AppendLine("where b.xtype='U'")
                            AddSql.AppendLine(String.Format("and b.Name={0}", Fun_Days.SqlInsert(tmpDt.Rows(i).Item("Table_Name"), False)))
                            AddSql.AppendLine(" order by a.Name")

                            AdoConn1.objCmd.CommandText = AddSql.ToString
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(tmpdt2)

                            markstr = ""
                            For ii As Integer = 0 To tmpdt2.Rows.Count - 1
                                ' For TBBCostAvg, column A01 is left out of the column list, and
                                ' the value loop below skips it as well.
                                If Fun_App10.Trim(tmpDt.Rows(i).Item("Table_Name").ToString.ToLower) = "TBBCostAvg".ToLower Then
                                    If Fun_App10.Trim(tmpdt2.Rows(ii).Item("Column_Name").ToString.ToUpper) <> "A01" Then
                                        markstr &= tmpdt2.Rows(ii).Item("Column_Name") & ","
                                    End If
                                Else
                                    markstr &= tmpdt2.Rows(ii).Item("Column_Name") & ","
                                End If
                            Next
                            ' A table with no usable columns stops the whole copy, and the Catch
                            ' rolls back all three transactions.
                            If markstr.Trim = "" Then
                                Err.Description = "資料異常，表格定義不符。"
                                Err.Raise(1)
                            Else
                                ' Removes the trailing comma, so "A,B," becomes "A,B".
                                markstr = Strings.Left(markstr, markstr.Length - 1)
                            End If

                            AddSql2.Clear()

                            ' For tbc001, A01 is cut to whole seconds with style 120, and rows
                            ' sharing a second become one row taking the maximum of each of C01 to
                            ' C08 separately; two such rows with C01 of 3 and 5 give one row with
                            ' C01 of 5.
                            If tmpDt.Rows(i).Item("Table_Name").ToString.ToLower = "tbc001".ToLower Then
                                Dim sql_mk As String = "select CONVERT(varchar(19),A01,120) as A01,"
                                sql_mk &= " max(C01) as C01,max(C02) as C02,max(C03) as C03,max(C04) as C04,max(C05) as C05,"
                                sql_mk &= " max(C06) as C06,max(C07) as C07,max(C08) as C08 from TBC001"
                                sql_mk &= " group by CONVERT(varchar(19),A01,120)"

                                AddSql2.AppendLine(sql_mk)
                            Else
                                ' Every other table is read in full.
                                AddSql2.AppendLine(String.Format("select * from {0}", tmpDt.Rows(i).Item("Table_Name")))
                            End If

                            AdoConn1.objCmd.CommandText = AddSql2.ToString
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(tmpdt3)
                            ' The second bar counts this table's rows, with one extra step.
                            ProgressBar2.Maximum = tmpdt3.Rows.Count + 1
                            ProgressBar2.Value = 0

                            For ii As Integer = 0 To tmpdt3.Rows.Count - 1
                                AddSql.Clear()
                                ' One insert statement is built for each source row.
                                AddSql.AppendLine(String.Format("insert into {0} ({1}) Values(", tmpDt.Rows(i).Item("Table_Name"), markstr))
                                ' These fields record where the copy was, so a failing insert can
                                ' be reported by table and column.
                                err_tb = tmpDt.Rows(i).Item("Table_Name")
                                For t As Integer = 0 To tmpdt2.Rows.Count - 1
                                    ' A null value is turned into an empty string before
                                    ' SqlInserts formats it.
                                    If IsDBNull(tmpdt3.Rows(ii).Item(tmpdt2.Rows(t).Item("Column_Name"))) Then
                                        ERRMSG = ""
                                    Else
                                        ERRMSG = tmpdt3.Rows(ii).Item(tmpdt2.Rows(t).Item("Column_Name"))
                                    End If

                                    err_col = tmpdt2.Rows(t).Item("Column_Name")

                                    ' Skips A01 for TBBCostAvg so the values line up with the
                                    ' column list built earlier.
                                    If Fun_App10.Trim(tmpDt.Rows(i).Item("Table_Name").ToString.ToLower) = "TBBCostAvg".ToLower Then
                                        If Fun_App10.Trim(tmpdt2.Rows(t).Item("Column_Name").ToString.ToUpper) <> "A01" Then
                                            ' The last column closes the value list with ")" and
                                            ' the others end with ","; the flag passed to
                                            ' SqlInserts is True for int, bigint, decimal and
                                            ' numeric, and False for the char types and datetime.
                                            If t = tmpdt2.Rows.Count - 1 Then
                                                Select Case tmpdt2.Rows(t).Item("Column_Type").ToString.ToLower
                                                    Case "int", "bigint", "decimal", "numeric"
                                                        AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, True)))
                                                    Case "nchar", "char", "nvarchar", "varchar"
                                                        AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, False)))
                                                    Case "datetime"
                                                        AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, False)))
                                                End Select
                                            Else
                                                Select Case tmpdt2.Rows(t).Item("Column_Type").ToString.ToLower
                                                    Case "int", "bigint", "decimal", "numeric"
                                                        AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, True)))
                                                    Case "nchar", "char", "nvarchar", "varchar"
                                                        AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, False)))
                                                    Case "datetime"
                                                        AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, False)))
                                                End Select
                                            End If
                                        End If
                                    Else
                                        If t = tmpdt2.Rows.Count - 1 Then
                                            Select Case tmpdt2.Rows(t).Item("Column_Type").ToString.ToLower
                                                Case "int", "bigint", "decimal", "numeric"
                                                    AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, True)))
                                                Case "nchar", "char", "nvarchar", "varchar"
                                                    AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, False)))
                                                Case "datetime"
                                                    AddSql.AppendLine(String.Format("{0})", Fun_Days.SqlInserts(ERRMSG, False)))
                                            End Select
                                        Else
                                            Select Case tmpdt2.Rows(t).Item("Column_Type").ToString.ToLower
                                                Case "int", "bigint", "decimal", "numeric"
                                                    AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, True)))
                                                Case "nchar", "char", "nvarchar", "varchar"
                                                    AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, False)))
                                                Case "datetime"
                                                    AddSql.AppendLine(String.Format("{0},", Fun_Days.SqlInserts(ERRMSG, False)))
                                            End Select
                                        End If
                                    End If
                                Next
                                ProgressBar2.Value += 1
                                If ProgressBar2.Value Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                                ' The statement is sent only when it holds text.
                                If AddSql.ToString.Trim <> "" Then
                                    qtmpAdoConn.objCmd.CommandText = AddSql.ToString
                                    qtmpAdoConn.objCmd.ExecuteNonQuery()
                                End If
                            Next

                            ' Reset clears tmpdt3's columns, because each table fills it with a
                            ' different schema; tmpdt2 always has the same three columns, so Clear
                            ' is enough for it.
                            tmpdt3.Clear()
                            tmpdt3.Reset()
                            tmpdt2.Clear()

                            ' This is the second bar step for each table.
                            ProgressBar1.Value += 1
                            If ProgressBar1.Value Mod 10 = 0 Then System.Windows.Forms.Application.DoEvents()
                        Next

                        AddSql.Clear()
                        ' The account changes match the keep-data path, except that ezmodebuy
                        ' always receives '1' here.
                        AddSql.AppendLine(" Delete cardhome.dbo.EZ用戶模組 where 申裝帳號=" & Fun_Days.SqlInsert(tmpAdo80COMPNO, False) & " and 模組代碼 in ('XYZ003','XYZ005')")
                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()
                        AddSql.Clear()
                        AddSql.AppendLine("exec cardhome.dbo.ezmodebuy " & Fun_Days.SqlInsert(tmpAdo80COMPNO, False) & ",'XYZ005','1'")
                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()

                        AddSql.Clear()
                        AddSql.AppendLine("update cardhome.dbo.EZ申裝資料 set")
                        AddSql.AppendLine("申裝類別='B',")
                        AddSql.AppendLine("DBNAME='EZ',")
                        AddSql.AppendLine("授權期限='1900/01/01',")
                        AddSql.AppendLine("版本代碼='',")
                        AddSql.AppendLine(" 授權數量 = 1")
                        AddSql.AppendLine("where 申裝帳號=" & Fun_Days.SqlInsert(tmpAdo80COMPNO, False))
                        tmpAdoConn.objCmd.CommandText = AddSql.ToString
                        tmpAdoConn.objCmd.ExecuteNonQuery()

                        If My.Computer.FileSystem.FileExists(Apppath & "\" & "hisys.dll") Then My.Computer.FileSystem.DeleteFile(Apppath & "\" & "hisys.dll")

                        ' The commits run in order: source, then remote, then target, and a
                        ' failure in a later commit leaves the earlier commits in place.
                        AdoConn1.objCmd.Transaction.Commit()
                        tmpAdoConn.objCmd.Transaction.Commit()
                        qtmpAdoConn.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        ' Any failure in the copy or the account changes rolls back all three
                        ' transactions before re-raising.
                        AdoConn1.objCmd.Transaction.Rollback()
                        tmpAdoConn.objCmd.Transaction.Rollback()
                        qtmpAdoConn.objCmd.Transaction.Rollback()

                        Err.Description = Err.Description
                        Err.Raise(1)
                    End Try

                    Call Fun_Days.MsgBox_fw("成功轉入「" & pub_單Name & "」，系統即將關閉，請重新開啟。", MsgBoxStyle.OkOnly, "")
                    Call END1(False, "", Me)

                End If


            End If

            Return

        Catch ex As Exception
            ' An empty err_tb means the failure came before the row copy, so only its description
            ' is shown; otherwise the table and column are shown, followed by a second message on
            ' where to report the problem.
            If err_tb = "" Then
                Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Else
                Call MsgBox_fw("[" & pub_單Name & "]轉入錯誤，可能為資料庫異常。" & strNewLine2 & Err.Description & strNewLine2 & "錯誤表:" & err_tb & "錯誤欄:" & err_col, MsgBoxStyle.OkOnly, "")
                Call MsgBox_fw("請使用【軟體主畫面】上方【諮詢】【軟體問題】【異常、回報】" & strNewLine2 & "通知我們，我們將立即派員協助處理。", MsgBoxStyle.OkOnly, "")
            End If
            Return

        Finally

            ' Finally also runs after both Return statements, so the button and progress-bar state
            ' is always restored; only the target connection is closed here.
            If qtmpAdoConn IsNot Nothing Then qtmpAdoConn.Close()
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            ProgressBar1.Maximum = 0
            ProgressBar2.Maximum = 0
            Button1.Enabled = True
            Button2.Visible = True
            AddSql.Clear()
            AddSql2.Clear()

        End Try


    End Sub
End Class
