' Copies every user table from the source database opened on AdoConn into the SQL Server database
' already held open on AdoConn1, after checking the entered account and password against the
' account table reached through a ClassMSDB connection. Button1_Click does everything in one fixed
' order: account check, optional widening of two-decimal columns, a refusal if the source is
' already marked as transferred, and a version match on TBA021. The table copy runs in a retry
' loop that commits one table at a time and records each finished table in TBA023, so a retry
' skips tables already done. It then marks the source, uploads image files unless this is a
' development computer, and ends the application.
Imports System.Data.SqlClient
Imports System.Text
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.ComponentModel
Imports EZTSlogic.ClassDB
Imports EZTSlogic.ClassMSDB
Public Class frmMainAsToMS

    ''' <summary>
    ''' Name of the table whose rows were being built when an error occurred. It is set during row
    ''' copying and never cleared in this form, so once any row has been built it stays non-empty,
    ''' and any later failure in the same form instance takes the detailed reporting path.
    ''' </summary>
    Private err_tb As String = "" '錯誤表格
    ''' <summary>
    ''' Name of the column whose value was last read during row copying, shown next to err_tb in the
    ''' error message.
    ''' </summary>
    Private err_col As String = "" '錯誤欄位


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmMainAsToMS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainAsToMS_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When titletype is true the caption gets the form's own name in brackets as a prefix, for
        ' example "[frmMainAsToMS]" followed by the existing caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon
        '字體設定
        Call SetFontSize(Me)
        ' The account box starts with PubMSCompUser and stays editable. It uses the locked colour
        ' while the password box uses the unlocked one.
        TxtUSER.Text = PubMSCompUser
        TxtUSER.ReadOnly = False
        TxtUSER.BackColor = LockColor
        TxtPW.BackColor = UnLockColor

        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "", System.Windows.Forms.ImeMode.Disable)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' An empty or all-space password stops the transfer before any connection is opened.
        If TxtPW.Text.Trim = "" Then
            MsgBox_fw("請輸入密碼", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim AdoConn As EZTSlogic.ClassDB = Nothing
        Dim mysql As String = ""
        Dim sql As String = "" '副SQL
        Dim User_AdoConn As New System.Data.DataTable '用戶帳號資料
        Dim MS_dtTb As New System.Data.DataTable
        Dim tb7 As New System.Data.DataTable
        Dim ms_airo_getdb As String = ""
        Dim sqlwk As String = ""
        Dim CP10 As New Text.StringBuilder
        Dim sbInsert As New Text.StringBuilder


        ' Both buttons stay locked for the whole transfer, and the Finally block restores them.
        ' Without this, a second click could start another run while DoEvents is pumping messages.
        Button1.Enabled = False
        Button2.Visible = False

        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        ProgressBar1.Maximum = 0
        ProgressBar2.Maximum = 0

        Dim adoconn_ms As ClassMSDB = Nothing
        Dim msg_ms As String = ""
        If Pub_comppu_user Then
            MsgBox_fw("注意!!此電腦為開發電腦,圖片將不會同步上傳。", MsgBoxStyle.OkOnly, "")
        End If
        Try

            ' Errors in this method are passed on by setting Err.Description and calling
            ' Err.Raise(1). The outer Catch shows Err.Description, so every message below reaches
            ' the user that way.
            If OpenDB(adoconn_ms, msg_ms) = False Then
                Err.Description = msg_ms : Err.Raise(1)
            End If

            CP10.Clear()
            CP10.AppendLine("Select a.授權數量,a.申裝密碼,DBNAME from telbevia.dbo.EZ申裝資料 a ")
            ' The entered account is passed through SqlInsert before it is spliced into the WHERE
            ' clause.
            CP10.AppendLine($" where 申裝帳號 = {SqlInsert(TxtUSER.Text, False)}")
            adoconn_ms.objCmd.CommandText = CP10.ToString
            adoconn_ms.objAdapt.SelectCommand = adoconn_ms.objCmd
            adoconn_ms.objAdapt.Fill(User_AdoConn)

            If User_AdoConn.Rows.Count <= 0 Then
                ' With no matching account, ck_inside_account decides which hint is shown. One
                ' says the name is an in-program employee account; the other says the registered
                ' company account was mistyped.
                If ck_inside_account(TxtUSER.Text) Then
                    Err.Description = TxtUSER.Text & " 該帳號為軟體內的員工帳號，" & vbCrLf2 &
                                        "請輸入當初您在EzTooL網頁上註冊的企業帳號。" & vbCrLf2 &
                                        "(EzTooL團隊以此帳號來視別用戶身份)"
                Else
                    Err.Description = "企業帳號輸入錯誤，請輸入當初您在EzTooL網頁上註冊的企業帳號。" & vbCrLf2 &
                                        "(EzTooL團隊以此帳號來視別用戶身份)"
                End If

                Err.Raise(1)
            Else
                ' Both the stored password and the typed one are trimmed before comparison, so
                ' leading or trailing spaces on either side do not matter.
                If Trim(User_AdoConn.Rows(0).Item("申裝密碼")) <> TxtPW.Text.Trim Then
                    Err.Description = "密碼錯誤!!" : Err.Raise(1)
                End If

                ' The DBNAME of the matched account is kept. After a successful copy it is written
                ' into TBA001.C731 of the source, and that column is what the check at C731 below
                ' tests.
                ms_airo_getdb = User_AdoConn.Rows(0).Item("DBNAME").ToString.Trim
            End If
            User_AdoConn.Clear()
            User_AdoConn.Reset()

            ' This opens the source database with AdoAccess_ConnStr. On failure mysql carries the
            ' error text, not a query.
            If OpenDB(AdoConn, mysql, AdoAccess_ConnStr) = False Then
                Err.Description = mysql : Err.Raise(1)
            End If
            Dim fun_Alter As String = ""

            Dim CP01 As String = ""


            CP01 = " select top 1 C11 from TBA001"

            ' When TBA001.C11 in the source converts to 3 or more, every decimal column with scale
            ' 2 in the target is widened first. For example, a column of decimal(18,2) becomes
            ' decimal(16,4) NULL. These ALTERs run outside any transaction, so they remain even if
            ' the copy later fails.
            If DEC_X(Fun_GetData(AdoConn, CP01, False).Trim) >= 3 Then

                CP10.Clear()
                CP10.AppendLine("SELECT TABLE_NAME,COLUMN_NAME")
                CP10.AppendLine("FROM INFORMATION_SCHEMA.COLUMNS")
                CP10.AppendLine("WHERE DATA_TYPE ='decimal'")
                CP10.AppendLine("and NUMERIC_SCALE=2")
                User_AdoConn = AdoConn1.GetDataTable(AdoConn1, CP10.ToString, fun_Alter)

                If fun_Alter.Trim <> "" Then
                    Err.Description = fun_Alter : Err.Raise(1)
                End If


                For i = 0 To User_AdoConn.Rows.Count - 1
                    CP10.Clear()
                    CP10.AppendLine(String.Format("ALTER TABLE {0} ALTER COLUMN {1} decimal(16,4) Null", User_AdoConn.Rows(i).Item("TABLE_NAME") & "", User_AdoConn.Rows(i).Item("COLUMN_NAME") & ""))
                    AdoConn1.objCmd.CommandText = CP10.ToString
                    AdoConn1.objCmd.ExecuteNonQuery()

                Next
            End If


            User_AdoConn.Clear()
            User_AdoConn.Reset()

            CP01 = " select top 1 C731 from TBA001"
            Dim currzip As String = "" '現在壓縮檔
            ' A non-blank C731 means an earlier run already wrote a DBNAME here (see the update
            ' after the copy). A second transfer is refused unless Pub_PayUser_Already is set.
            currzip = Fun_GetData(AdoConn, CP01, False).Trim

            If currzip.Trim <> "" Then
                If Pub_PayUser_Already = False Then
                    Err.Description = "原始資料庫已轉入過企業版，無法再一次轉入" & vbCrLf2 &
                                "已轉入企業版編號:" & currzip.Remove(0, 2) & vbCrLf2 &
                                "若您尚未支付費用，請先支付費用後，即可正常轉入。"
                    Err.Raise(1)
                End If
            End If

            CP10.Clear()
            CP10.AppendLine(" select C06 from TBA021")
            ' TBA021 holds the version in C06, and both databases must agree on it. TBA021 is also
            ' left out of the table copy, so the target's own version row is never overwritten.
            Dim AS_Ver As String = Fun_GetData(AdoConn, CP10.ToString, False)

            CP10.Clear()
            CP10.AppendLine(" select C06 from TBA021")
            Dim MS_Ver As String = Fun_GetData(AdoConn1, CP10.ToString, False)

            If AS_Ver.Trim <> MS_Ver.Trim Then
                ' On a version mismatch, hisys.dll under Apppath is deleted if present, and the
                ' transfer stops with the restart-and-upgrade steps.
                If My.Computer.FileSystem.FileExists(Apppath & "\hisys.dll") Then
                    My.Computer.FileSystem.DeleteFile(Apppath & "\hisys.dll")
                End If

                Err.Description = "標準/試用版本:" & AS_Ver & vbCrLf2 &
                                    "企業版版本:" & MS_Ver & vbCrLf2 &
                                    "版本不符，無法轉入。" & vbCrLf2 &
                                    "【解決辦法】" & vbCrLf2 &
                                    "第1步: 請關閉系統後再打開，打開系統後會自動更新。" & vbCrLf2 &
                                    "第2步: 此時版本回到" & Pub_Ver & "，請在【主畫面】【升級】升級到企業版。" & vbCrLf2 &
                                    "第3步: 已可轉入" & Pub_Ver & "資料。"
                Err.Raise(1)
            Else
                Call fun_LoadOption(AdoConn, tb7)
                ' intRound is set to 2 after fun_LoadOption returns, so this value wins over
                ' anything set while loading options.
                intRound = 2
            End If


            Application.DoEvents()
            '==========================轉帳號資料開始==========================
            Dim rrr_cnt As Integer = 1
            Dim fun_sql As String = ""
            Dim tb9 As New System.Data.DataTable
            ' rrr_cnt goes up only when a step inside a table's transaction fails. The first two
            ' such failures each lead to a 2-second pause, a reconnect and a new pass. The third
            ' is reported at the attempt check below, so there are at most three passes for those
            ' failures.
            While rrr_cnt <= 4
                User_AdoConn.Clear()
                tb7.Clear()
                tb7.Reset()
                MS_dtTb.Clear()
                Try

                    CP10.Clear()
                    CP10.AppendLine("select Table_Name=b.name")
                    CP10.AppendLine("from sysColumns a")
                    CP10.AppendLine("left join sysObjects b on a.id=b.id")
                    CP10.AppendLine("left join systypes c on a.xtype=c.xtype and c.name<>'sysname'")
                    CP10.AppendLine("where b.xtype='U' ")
                    ' These tables are not copied: the TBA021 to TBA023 group, including the
                    ' TBA023 progress table this loop writes to, plus TBB142, TBB143, TBC012,
                    ' dtproperties and the two image tables that the image stage clears.
                    CP10.AppendLine("and b.Name not in('TBA021','TBA022','TBA023','TBB142','TBB143','dtproperties','TBC012','ImageTableCache','ImageTable')")
                    CP10.AppendLine("Group by b.Name")
                    AdoConn1.objCmd.CommandText = CP10.ToString
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(User_AdoConn)

                    ' The maximum is one more than the table count, so the bar is not full until
                    ' the final step.
                    ProgressBar1.Maximum = User_AdoConn.Rows.Count * 1 + 1
                    ProgressBar1.Value = 0

                    For i = 0 To User_AdoConn.Rows.Count - 1
                        Dim ck011 As Boolean = True

                        Try
                            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction                  '這個地方很重要，一定要起始一筆新的交易

                            ' TBA023 keeps one row per target table. A01 is the table name, C01 is
                            ' when copying started and C02 is when it finished. A blank C02 means
                            ' the table still needs copying.
                            fun_sql = " Select * from TBA023 "
                            fun_sql &= String.Format(" where A01={0}", SqlInsert(User_AdoConn.Rows(i).Item("Table_Name"), False))

                            AdoConn1.objCmd.CommandText = fun_sql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(tb9)
                            ' There are three cases. With no progress row, one is inserted with a
                            ' blank C02 and the table is copied. With a row whose C02 is blank, an
                            ' earlier pass failed, so the table is copied again. A filled C02
                            ' means the table was committed in an earlier pass and is skipped.
                            If tb9.Rows.Count <= 0 Then
                                fun_sql = " insert into TBA023 (A01,C01,C02) values("
                                fun_sql &= String.Format("{0},", SqlInsert(User_AdoConn.Rows(i).Item("Table_Name"), False))
                                fun_sql &= String.Format("{0},", SqlInsert(getDayyyyyMMddHHmmssfff, False))
                                fun_sql &= String.Format("{0})", SqlInsert("", False))
                                AdoConn1.objCmd.CommandText = fun_sql
                                AdoConn1.objCmd.ExecuteNonQuery()
                                ck011 = True
                            ElseIf Trim(tb9.Rows(0).Item("C02")) = "" Then
                                ck011 = True
                            Else
                                ck011 = False
                            End If

                            tb9.Clear()
                            If ck011 Then '執行端案

                                CP10.Clear()
                                ' The target table is emptied inside the same transaction before
                                ' rows are inserted. A table redone on a retry therefore starts
                                ' empty instead of receiving duplicates.
                                CP10.AppendLine(String.Format("Delete {0}", User_AdoConn.Rows(i).Item("Table_Name")))
                                AdoConn1.objCmd.CommandText = CP10.ToString
                                AdoConn1.objCmd.ExecuteNonQuery()

                                CP10.Clear()
                                CP10.AppendLine("select Table_Name=b.name, Column_Name=a.name, Column_Type=c.name,Col_size =a.length")
                                CP10.AppendLine("from sysColumns a")
                                CP10.AppendLine("left join sysObjects b on a.id=b.id")
                                CP10.AppendLine("left join systypes c on a.xtype=c.xtype and c.name<>'sysname' ")
                                CP10.AppendLine("where b.xtype='U'")
                                CP10.AppendLine(String.Format("and b.Name={0}", SqlInsert(User_AdoConn.Rows(i).Item("Table_Name"), False)))
                                ' The column list and the values are both built from MS_dtTb in
                                ' this name order, which keeps each value in the position of its
                                ' column.
                                CP10.AppendLine(" order by a.Name")
                                AdoConn1.objCmd.CommandText = CP10.ToString
                                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                                AdoConn1.objAdapt.Fill(MS_dtTb)

                                sql = ""
                                For II = 0 To MS_dtTb.Rows.Count - 1
                                    ' For TBBCostAvg, column A01 is left out of the column list.
                                    ' The value loop below skips it too, so the target fills A01
                                    ' by itself.
                                    If Trim(User_AdoConn.Rows(i).Item("Table_Name").ToString.ToLower) = "TBBCostAvg".ToLower Then
                                        If Trim(MS_dtTb.Rows(II).Item("Column_Name").ToString.ToUpper) <> "A01" Then
                                            sql &= MS_dtTb.Rows(II).Item("Column_Name") & ","
                                        End If
                                    Else
                                        sql &= MS_dtTb.Rows(II).Item("Column_Name") & ","
                                    End If

                                Next

                                If sql.Trim = "" Then
                                    Err.Description = "資料異常，表格定義不符。" : Err.Raise(1)
                                Else
                                    ' This removes the trailing comma, for example "A01,C01,"
                                    ' becomes "A01,C01". If no columns were found, the table
                                    ' raises "資料異常" instead.
                                    sql = Strings.Left(sql, sql.Length - 1)
                                End If

                                sbInsert.Clear()
                                If User_AdoConn.Rows(i).Item("Table_Name").ToString.ToLower = "tbc001".ToLower Then '操作日誌
                                    ' For the operation log TBC001, A01 is read as text through
                                    ' format() with a yyyy/mm/dd hh:nn:ss pattern, and only the
                                    ' listed columns C01 to C08 are taken.
                                    sbInsert.AppendLine("select format(a01,'yyyy/mm/dd hh:nn:ss') as A01,")
                                    sbInsert.AppendLine("C01,C02,C03,C04,C05,C06,C07,C08")
                                    sbInsert.AppendLine(String.Format("from {0}", User_AdoConn.Rows(i).Item("Table_Name")))
                                Else
                                    sbInsert.AppendLine(String.Format("select * from {0}", User_AdoConn.Rows(i).Item("Table_Name")))
                                End If

                                ' Source rows are read from AdoConn and written to AdoConn1, so
                                ' each table's full contents are held in tb7 at once.
                                AdoConn.objCmd.CommandText = sbInsert.ToString
                                AdoConn.objAdapt.SelectCommand = AdoConn.objCmd
                                AdoConn.objAdapt.Fill(tb7)

                                ProgressBar2.Maximum = tb7.Rows.Count + 1
                                ProgressBar2.Value = 0

                                For II = 0 To tb7.Rows.Count - 1

                                    CP10.Clear()
                                    CP10.AppendLine(String.Format("insert into {0} ({1}) Values(", User_AdoConn.Rows(i).Item("Table_Name"), sql))
                                    err_tb = User_AdoConn.Rows(i).Item("Table_Name")
                                    For K = 0 To MS_dtTb.Rows.Count - 1
                                        ' Values that trim to nothing are turned into an empty
                                        ' string before SqlInsert. Other values are used as they
                                        ' come.
                                        If Trim(tb7.Rows(II).Item(MS_dtTb.Rows(K).Item("Column_Name"))) = "" Then
                                            sqlwk = ""
                                        Else
                                            sqlwk = tb7.Rows(II).Item(MS_dtTb.Rows(K).Item("Column_Name"))
                                        End If

                                        err_col = MS_dtTb.Rows(K).Item("Column_Name")

                                        If Trim(User_AdoConn.Rows(i).Item("Table_Name").ToString.ToLower) = "TBBCostAvg".ToLower Then
                                            If Trim(MS_dtTb.Rows(K).Item("Column_Name").ToString.ToUpper) <> "A01" Then
                                                ' The last column closes the VALUES list with ")",
                                                ' and every earlier column adds ",". Only the listed
                                                ' type names add a value.
                                                If K = MS_dtTb.Rows.Count - 1 Then
                                                    Select Case MS_dtTb.Rows(K).Item("Column_Type").ToString.ToLower
                                                        Case "int", "bigint", "decimal", "numeric"
                                                            ' For TBBCostAvg only, a numeric value of
                                                            ' 999,999,999 or more is written as 0. For example,
                                                            ' 1234567890 becomes 0 and 12345 is kept.
                                                            If CDBL_X(sqlwk) < 999999999.0 Then
                                                                CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, True)))
                                                            Else
                                                                CP10.AppendLine(String.Format("{0})", SqlInsert("0", True)))
                                                            End If
                                                        Case "nchar", "char", "nvarchar", "varchar"
                                                            CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, False)))
                                                        Case "datetime"
                                                            CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, False)))
                                                    End Select

                                                Else
                                                    Select Case MS_dtTb.Rows(K).Item("Column_Type").ToString.ToLower
                                                        Case "int", "bigint", "decimal", "numeric"
                                                            If CDBL_X(sqlwk) < 999999999.0 Then
                                                                CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, True)))
                                                            Else
                                                                CP10.AppendLine(String.Format("{0},", SqlInsert("0", True)))
                                                            End If
                                                        Case "nchar", "char", "nvarchar", "varchar"
                                                            CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, False)))
                                                        Case "datetime"
                                                            CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, False)))
                                                    End Select
                                                End If
                                            End If
                                        Else
                                            If K = MS_dtTb.Rows.Count - 1 Then
                                                Select Case MS_dtTb.Rows(K).Item("Column_Type").ToString.ToLower
                                                    Case "int", "bigint", "decimal", "numeric"
                                                        CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, True)))
                                                    Case "nchar", "char", "varchar"
                                                        CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, False)))
                                                    Case "nvarchar"
                                                        ' Col_size is the length in bytes, and nvarchar uses
                                                        ' two bytes per character, so halving gives
                                                        ' characters. For example, nvarchar(500) has 1000
                                                        ' bytes, so col_len is 500 and longer text is cut to
                                                        ' 500 characters. For nvarchar(200), col_len is 200,
                                                        ' which is not over 255, so no cut is made.
                                                        Dim col_len As Integer = CINT_X(CDBL_X(MS_dtTb.Rows(K).Item("Col_size")) / 2)
                                                        If col_len > 255 Then
                                                            If Trim(sqlwk) <> "" Then
                                                                sqlwk = Strings.Left(sqlwk, col_len)
                                                            End If
                                                        End If
                                                        CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, False)))

                                                    Case "datetime"
                                                        CP10.AppendLine(String.Format("{0})", SqlInsert(sqlwk, False)))
                                                End Select
                                            Else
                                                Select Case MS_dtTb.Rows(K).Item("Column_Type").ToString.ToLower
                                                    Case "int", "bigint", "decimal", "numeric"
                                                        CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, True)))
                                                    Case "nchar", "char", "varchar"
                                                        CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, False)))
                                                    Case "nvarchar"
                                                        Dim col_len As Integer = CINT_X(CDBL_X(MS_dtTb.Rows(K).Item("Col_size")) / 2)
                                                        If col_len > 255 Then
                                                            If Trim(sqlwk) <> "" Then
                                                                sqlwk = Strings.Left(sqlwk, col_len)
                                                            End If
                                                        End If
                                                        CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, False)))
                                                    Case "datetime"
                                                        CP10.AppendLine(String.Format("{0},", SqlInsert(sqlwk, False)))
                                                End Select
                                            End If
                                        End If
                                    Next
                                    ' The inner bar advances per row, and DoEvents runs every
                                    ' tenth row so the form keeps repainting during long tables.
                                    ProgressBar2.Value += 1 : If ProgressBar2.Value Mod 10 = 0 Then : Application.DoEvents() : End If

                                    If CP10.ToString.Trim <> "" Then
                                        Try
                                            AdoConn1.objCmd.CommandText = CP10.ToString
                                            ' Each row is sent as its own INSERT inside the
                                            ' table's transaction.
                                            AdoConn1.objCmd.ExecuteNonQuery()
                                            CP10.Clear()
                                        Catch ex As Exception
                                            ' A failed insert into TBC001 is ignored and that log
                                            ' row is dropped. For any other table the failure ends
                                            ' the pass, with the provider's message in
                                            ' Err.Description.
                                            If Trim(User_AdoConn.Rows(i).Item("Table_Name")).ToUpper <> "TBC001" Then
                                                Err.Description = "sql語法執行錯誤" & vbCrLf2 & Err.Description
                                                Err.Raise(1)
                                            End If
                                        End Try
                                    End If
                                Next
                                ' Stamping C02 inside the same transaction as the rows means a
                                ' table counts as done only if its rows commit too.
                                fun_sql = String.Format(" Update TBA023 set C02={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
                                fun_sql &= String.Format("where A01={0}", SqlInsert(User_AdoConn.Rows(i).Item("Table_Name"), False))
                                AdoConn1.objCmd.CommandText = fun_sql
                                AdoConn1.objCmd.ExecuteNonQuery()

                                tb7.Clear()
                                tb7.Reset()
                                MS_dtTb.Clear()


                            End If


                            ' Each table is committed on its own. If a later table fails, finished
                            ' tables keep their data and their C02 stamp, which the retry relies
                            ' on.
                            AdoConn1.objCmd.Transaction.Commit() '寫入資料庫

                            ProgressBar1.Value += 1
                            If ProgressBar1.Value Mod 10 = 0 Then
                                Application.DoEvents()
                            End If

                        Catch ex As Exception
                            ' The message is saved before rolling back because a failed Rollback
                            ' enters a Catch, and that would overwrite Err.Description.
                            Dim msB As String = Err.Description
                            Try
                                Try
                                    AdoConn1.objCmd.Transaction.Rollback() '取消交易
                                Catch ex1 As Exception

                                End Try
                            Finally
                                ' The counter is raised in Finally, so it advances even when
                                ' Rollback itself throws.
                                rrr_cnt += 1
                            End Try

                            Err.Description = msB
                            ' Re-raising leaves the For loop, and the outer Catch decides between
                            ' retrying and giving up.
                            Err.Raise(1)


                        End Try

                    Next
                    ' A pass with no failures sets the counter to the limit and leaves the loop
                    ' directly.
                    rrr_cnt = 4
                    Exit While
                Catch ex As Exception  '回報用

                    ' Once the counter reaches 4, the last message is reported with a hint that
                    ' the network may have dropped briefly.
                    If rrr_cnt >= 4 Then
                        Err.Description = "可能是網路瞬斷,請在執行一次." & vbCrLf2 & Err.Description
                        Err.Raise(1)
                    End If
                End Try
                Threading.Thread.Sleep(2000)

                ' The shared target connection is closed and reopened before the next pass. Open
                ' puts its error text into sqlwk, so non-blank text means the reconnect failed.
                AdoConn1.Close()
                AdoConn1.Open(sqlwk)
                If sqlwk.Trim <> "" Then
                    Err.Description = "剛剛發生網路中斷,【自動連線失敗】,請檢查網路是否連線" : Err.Raise(1)
                End If
            End While
            Try '涉及整批
                ' Once every table is in, the progress rows are removed so that a later run starts
                ' copying from scratch.
                fun_sql = "Delete from TBA023"
                AdoConn1.objCmd.CommandText = fun_sql
                AdoConn1.objCmd.ExecuteNonQuery()

                '寫入現在執行資料庫
                If ms_airo_getdb <> "" Then '寫入原資料檔，已轉入企業版檔案，即格式化企業資料檔存檔
                    Dim sqlU As String = ""
                    ' This records the account's DBNAME in the source's TBA001.C731, with quotes
                    ' doubled. A later run will refuse the transfer because of this value, unless
                    ' Pub_PayUser_Already is set.
                    sqlU = "update TBA001 set C731='" & ms_airo_getdb.Replace("'", "''") & "'"
                    AdoConn.objCmd.CommandText = sqlU
                    AdoConn.objCmd.ExecuteNonQuery()
                End If

                Dim sqlL As String = ""

                sqlL = ""
                sqlL = "select top 1 A01 from TBA011"
                Dim TBA011_A01 As String = ""
                TBA011_A01 = Fun_GetData(AdoConn1, sqlL, False)

                ' When the first TBA011.A01 in the target is non-empty and not 15 characters long,
                ' its length is written to TBA001.C730 in the target. For example, "ABC123" stores
                ' 6, while a 15-character code or an empty result leaves C730 alone.
                If TBA011_A01.Length <> 0 Then
                    If TBA011_A01.Length <> 15 Then
                        sqlL = "update TBA001 set C730 =" & CStr(TBA011_A01.Length)
                        AdoConn1.objCmd.CommandText = sqlL
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If
                End If

            Catch ex1 As Exception
                ' Any failure here is passed on with its own message to the outer Catch.
                Err.Description = Err.Description : Err.Raise(1)
            End Try

            ' Images are uploaded only when this is not a development computer, as the warning at
            ' the start says.
            If Pub_comppu_user = False Then
                ' Every failure in this image stage is caught and ignored, so problems with files
                ' or uploads do not stop the success message.
                Try

                    ProgressBar1.Maximum = 5
                    ProgressBar1.Value = 0
                    Application.DoEvents()

                    ' Both image tables were left out of the table copy, and here they are emptied
                    ' in the target before the uploads.
                    CP10.Clear()
                    CP10.AppendLine(" Delete ImageTableCache")
                    AdoConn1.objCmd.CommandText = CP10.ToString
                    AdoConn1.objCmd.ExecuteNonQuery()

                    CP10.Clear()
                    CP10.AppendLine(" Delete ImageTable")
                    AdoConn1.objCmd.CommandText = CP10.ToString
                    AdoConn1.objCmd.ExecuteNonQuery()


                    CP10.Clear()
                    CP10.AppendLine(" select A01 from TBA037  order by 1 ")
                    AdoConn.objCmd.CommandText = CP10.ToString
                    AdoConn.objAdapt.SelectCommand = AdoConn.objCmd
                    AdoConn.objAdapt.Fill(tb7)

                    ProgressBar2.Maximum = tb7.Rows.Count + 1
                    ProgressBar2.Value = 0

                    For K = 0 To tb7.Rows.Count - 1
                        ' Each TBA037.A01 from the source maps to a file named Cusomer followed by
                        ' that value under Apppath\Image. Files that do not exist are skipped.
                        sqlwk = Apppath & "\Image\Cusomer" & Trim(tb7.Rows(K).Item("A01"))
                        If My.Computer.FileSystem.FileExists(sqlwk) Then
                            ' The file is first processed by fun_ImageZip into a "Temp" copy, and
                            ' only on success is it passed to fun_fileUp under its upload name.
                            If fun_ImageZip(sqlwk, sqlwk & "Temp", False) Then
                                fun_fileUp("A", "Cusomer" & Trim(tb7.Rows(K).Item("A01")), sqlwk & "Temp", sqlwk)
                            End If
                        End If

                        ProgressBar2.Value += 1 : If ProgressBar2.Value Mod 10 = 0 Then : Application.DoEvents() : End If

                    Next
                    tb7.Clear()
                    tb7.Reset()
                    ProgressBar1.Value += 1

                    CP10.Clear()
                    CP10.AppendLine(" select A01 from TBA011 order by 1 ")
                    AdoConn.objCmd.CommandText = CP10.ToString
                    AdoConn.objAdapt.SelectCommand = AdoConn.objCmd
                    AdoConn.objAdapt.Fill(tb7)

                    ProgressBar2.Maximum = tb7.Rows.Count + 1
                    ProgressBar2.Value = 0


                    For K = 0 To tb7.Rows.Count - 1
                        sqlwk = Apppath & "\Image\Item" & Trim(tb7.Rows(K).Item("A01"))
                        If My.Computer.FileSystem.FileExists(sqlwk) Then

                            ' Item images from TBA011 use the same zip-then-upload path, and the
                            ' Temp copy is deleted afterwards whether or not the upload ran.
                            If fun_ImageZip(sqlwk, sqlwk & "Temp", True) Then
                                fun_fileUp("A", "Item" & Trim(tb7.Rows(K).Item("A01")), sqlwk & "Temp", sqlwk)
                            End If
                            If My.Computer.FileSystem.FileExists(sqlwk & "Temp") Then
                                My.Computer.FileSystem.DeleteFile(sqlwk & "Temp")
                            End If

                        End If
                        ProgressBar2.Value += 1 : If ProgressBar2.Value Mod 10 = 0 Then : Application.DoEvents() : End If
                    Next
                    tb7.Clear()
                    tb7.Reset()


                    Dim FileName As String = ""
                    For Each foundFile As String In System.IO.Directory.GetFileSystemEntries(Apppath & "\Image", "*.*")
                        ' Any entry in the Image folder whose path contains "EZ_IMG" or "sale" is
                        ' uploaded under its bare file name, which is the text after the last
                        ' backslash.
                        If InStr_fw(foundFile, "EZ_IMG") <> 0 Or InStr_fw(foundFile, "sale") <> 0 Then

                            FileName = char_lastchar_right(foundFile, "\")
                            sqlwk = foundFile
                            If My.Computer.FileSystem.FileExists(sqlwk) Then

                                If fun_ImageZip(sqlwk, sqlwk & "Temp", True) Then
                                    fun_fileUp("A", FileName, sqlwk & "Temp", sqlwk)
                                End If
                                If My.Computer.FileSystem.FileExists(sqlwk & "Temp") Then
                                    My.Computer.FileSystem.DeleteFile(sqlwk & "Temp")
                                End If

                            End If
                        End If
                    Next
                    ProgressBar1.Value += 1

                Catch ex As Exception
                End Try
            End If

            ' After a successful transfer the application is closed through END1, and the user has
            ' to start it again.
            MsgBox_fw("成功轉入全部資料，系統即將關閉，請重新開啟。", MsgBoxStyle.OkOnly, "")
            END1(False, "", Me)
            Exit Sub


        Catch ex As Exception
            ' If err_tb is blank, no row copying has started in this form instance, so only the
            ' message is shown. Otherwise the user sees the table, column and message and is sent
            ' to frmConver3 to send a report.
            If err_tb = "" Then
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Else
                MsgBox_fw("[試用版/" & pub_單Name & "]資料轉入錯誤，可能為資料庫異常。" & strNewLine2 &
                        Err.Description & strNewLine2 &
                        "錯誤表:" & err_tb & "錯誤欄:" & err_col & vbCrLf2 &
                        "請在接下來的畫面填入資料，並按【回報給我們】，我們將立即派員協助處理。", MsgBoxStyle.OkOnly, "")
                Dim AddFString As New frmConver3
                ' frmConver3 receives the error text through MSG1 before it is shown modally.
                AddFString.MSG1 = Err.Description
                AddFString.ShowDialog()
            End If
        Finally

            ' Only the connections opened by this method are closed. AdoConn1 belongs to the wider
            ' application and stays open.
            If AdoConn IsNot Nothing Then
                AdoConn.Close()
            End If

            If adoconn_ms IsNot Nothing Then
                adoconn_ms.Close()
            End If

            ' Progress bars and buttons are restored on every exit path, whether the run
            ' succeeded, failed, or returned early from the validation checks.
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            ProgressBar1.Maximum = 0
            ProgressBar2.Maximum = 0

            Button1.Enabled = True
            Button2.Visible = True

            CP10.Clear()
            sbInsert.Clear()
        End Try

    End Sub

End Class
