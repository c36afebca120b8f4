' Loads store settings and copies reference tables from a SQL Server source (DB_SER, database
' ralsalioTooL) into the local database (DB). sub_load_kind and SubLoadSysData map TBA014 rows
' onto eight global names by row position. SubLoadSysData also makes sure a TBA022 record exists,
' reloads options, the mail list and the key table, purges old TBB149 rows and reads INI options.
' It then runs the prnData copy functions inside a transaction on DB. Each copy function returns
' the source server's current day when it copied rows, and the caller saves that day in TBA021.C11
' as the filter for the next run.
Imports System.Text
Imports EZTSlogic
Imports EZTSlogic.ClassFun
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Partial Module fun_Update
    Dim sb As New StringBuilder
    Public AdoAcc As ClassDB = Nothing

    ''' <summary>
    ''' Row position alone decides the target: TBA014 is ordered by its first column, and the C01 of
    ''' rows 0 to 7 goes to PuAName through PuHName. Rows past the eighth are ignored. With fewer
    ''' than eight rows, the remaining names keep their earlier values.
    ''' </summary>
    Public Sub sub_load_kind(ByRef DB As ClassDB)

        '其他設定
        Dim tmpDt As New DataTable
        Dim tmpSQL As String
        tmpSQL = " select * from TBA014 order by 1"
        DB.objCmd.CommandText = tmpSQL
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(tmpDt)
        For I = 0 To tmpDt.Rows.Count - 1
            Select Case I
                Case 0
                    PuAName = tmpDt.Rows(I).Item("C01")
                Case 1
                    PuBName = tmpDt.Rows(I).Item("C01")
                Case 2
                    PuCName = tmpDt.Rows(I).Item("C01")
                Case 3
                    PuDName = tmpDt.Rows(I).Item("C01")
                Case 4
                    PuEName = tmpDt.Rows(I).Item("C01")
                Case 5
                    PuFName = tmpDt.Rows(I).Item("C01")
                Case 6
                    PuGName = tmpDt.Rows(I).Item("C01")
                Case 7
                    PuHName = tmpDt.Rows(I).Item("C01")
            End Select
        Next
        tmpDt.Clear()
        tmpDt.Reset()
    End Sub

    ''' <summary>
    ''' The steps run in order: reset the print table, check TBA022, load the names, options, mail
    ''' list and key table, purge TBB149, read the INI options, then run the copy functions. Only
    ''' the last stage is wrapped in a transaction.
    ''' </summary>
    Public Sub SubLoadSysData(ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB, ByVal ckeyIDF As String)
        Dim tmpDt As New DataTable
        Dim tmpSQL As String
        Dim tmpDt2 As New DataTable

        Dim tmpsb As New System.Text.StringBuilder

        ' Clear followed by Reset drops both the rows and the columns of the shared table, so it
        ' always starts this run with only the OrderID column.
        pub_dt_PDF_印出貨單成功.Clear()
        pub_dt_PDF_印出貨單成功.Reset()
        pub_dt_PDF_印出貨單成功.Columns.Add("OrderID", GetType(String))

        '取得紀錄檔
        tmpSQL = " select * from TBA022 where C03=" & SqlInsert(ckeyIDF) & ""
        DB.objCmd.CommandText = tmpSQL
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(tmpDt)
        ' When no TBA022 row has C03 equal to the key, one is inserted with the key in all four
        ' values. The insert has no column list, so it relies on the table having exactly four
        ' columns.
        If tmpDt.Rows.Count <= 0 Then
            tmpSQL = " insert into TBA022 Values("
            tmpSQL &= SqlInsert(ckeyIDF) & ","
            tmpSQL &= SqlInsert(ckeyIDF) & ","
            tmpSQL &= SqlInsert(ckeyIDF) & ","
            tmpSQL &= SqlInsert(ckeyIDF) & ")"
            DB.objCmd.CommandText = tmpSQL
            DB.objCmd.ExecuteNonQuery()
        End If
        ' Reset as well as Clear is needed before tmpDt is reused. Without it, Fill would merge
        ' the TBA022 schema with the TBA014 columns.
        tmpDt.Clear()
        tmpDt.Reset()

        '其他設定
        tmpSQL = " select * from TBA014 order by 1"
        DB.objCmd.CommandText = tmpSQL
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(tmpDt)
        ' Same positional mapping as sub_load_kind, applied to the same TBA014 query.
        For I = 0 To tmpDt.Rows.Count - 1
            Select Case I
                Case 0
                    PuAName = tmpDt.Rows(I).Item("C01")
                Case 1
                    PuBName = tmpDt.Rows(I).Item("C01")
                Case 2
                    PuCName = tmpDt.Rows(I).Item("C01")
                Case 3
                    PuDName = tmpDt.Rows(I).Item("C01")
                Case 4
                    PuEName = tmpDt.Rows(I).Item("C01")
                Case 5
                    PuFName = tmpDt.Rows(I).Item("C01")
                Case 6
                    PuGName = tmpDt.Rows(I).Item("C01")
                Case 7
                    PuHName = tmpDt.Rows(I).Item("C01")
            End Select
        Next
        tmpDt.Clear()
        tmpDt.Reset()


        ' tmpDt is passed here right after Reset, so it reaches fun_LoadOption with no rows and no
        ' columns.
        Call fun_LoadOption(DB, tmpDt)
        '寄件清單 (TBBEMAILSET)、POS 快速鍵 (TBA179)
        mail_list.Clear() : Fun_GetData(DB, "select A01,C02,C07,C03,C04,C05 from TBBEMAILSET", mail_list, False)
        key_tb.Clear() : Fun_GetData(DB, "select * from TBA179 Where 1=1", key_tb, False)

        Try
            Dim minDay As String
            ' The cutoff is three months before Cdays, formatted yyyy/MM/dd. A01 is compared
            ' against it as a quoted string, so rows on or before that day are deleted. Any
            ' failure is swallowed, so a bad Cdays or a failed delete does not stop the rest of
            ' the load.
            minDay = FormatDay(DateAdd(DateInterval.Month, -3, CDate(Cdays)), "yyyy/MM/dd")
            tmpSQL = " Delete From TBB149 where A01 <='" & minDay & "'"
            DB.objCmd.CommandText = tmpSQL
            DB.objCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        '------
        pub_sub_getWH失效()
        ' The help-type code comes from key 106 in the OPTION section of the INI file in Apppath.
        puHttpHelpType = Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "106")
        pub_蝦皮帳號讀取()
        Try
            ' Keys 901 and 902 pass through FunPOut. If either read throws, both flags fall back
            ' together to "0" for audio and "1" for messages.
            puAutoAudio = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "901"))
            puAutoMsg = FunPOut(Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "902"))
        Catch ex As Exception
            puAutoAudio = "0" : puAutoMsg = "1"
        End Try

        ' A blank setting becomes "T". Every branch of the Select builds the same teach/ URL under
        ' pubhttpMain.
        If Trim(puHttpHelpType) = "" Then puHttpHelpType = "T"
        Select Case puHttpHelpType
            Case "T"
                cHttpHelp = pubhttpMain & "teach/"
            Case "C", "U"
                cHttpHelp = pubhttpMain & "teach/"
            Case Else
                cHttpHelp = pubhttpMain & "teach/"
        End Select

        ' prnData7 and prnData8 run before the transaction below is started.
        prnData7(DB_SER)
        prnData8(DB_SER)
        Try
            ' The transaction is attached to DB.objCmd, and that command is the one the copy
            ' functions receive as DB.
            DB.objCmd.Transaction = DB.Cn.BeginTransaction
            Dim strMaxDay As String = ""
            Dim strDay As String = ""
            tmpSQL = " select C11 from TBA021 "
            ' The last copy day is read from TBA021.C11 through AdoConn1. A blank value makes
            ' every copy function copy its whole source table.
            Dim strLastDay As String = Fun_GetData(AdoConn1, tmpSQL).Trim
            ' Each prnData call returns "" when its source query matched no rows, and otherwise
            ' returns the server's date. strMaxDay keeps the last non-blank value, and all of them
            ' come from the same server clock.
            strDay = prnData1(strLastDay, DB, DB_SER)
            If strDay.Trim <> "" Then strMaxDay = strDay
            strDay = prnData2(strLastDay, DB, DB_SER)
            If strDay.Trim <> "" Then strMaxDay = strDay
            strDay = prnData3(strLastDay, DB, DB_SER)
            If strDay.Trim <> "" Then strMaxDay = strDay


            strDay = prnData5(strLastDay, DB, DB_SER)
            If strDay.Trim <> "" Then strMaxDay = strDay
            strDay = prnData6(strLastDay, DB, DB_SER)
            If strDay.Trim <> "" Then strMaxDay = strDay

            ' C11 is only overwritten when at least one function copied rows. A run that finds
            ' nothing new keeps the earlier day, so the next run's filter does not move forward.
            If strMaxDay.Trim <> "" Then
                tmpSQL = String.Format("Update TBA021 Set C11={0}", SqlInsert(strMaxDay))
                AdoConn1.objCmd.CommandText = tmpSQL
                AdoConn1.objCmd.ExecuteNonQuery()
            End If

            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            ' Any exception in the copy stage rolls back the transaction and is not reported
            ' further.
            DB.objCmd.Transaction.Rollback()
        End Try

    End Sub

    ''' <summary>
    ''' Copies TBA121 headers, filtered on C06 &gt;= strDay when a day is given, together with their
    ''' TBA122M and TBA122L detail rows. For each header A01, the statements delete the local header
    ''' and both detail sets and then insert fresh copies, so copying the same header twice does not
    ''' duplicate it. All statements go into one batch. The function returns the server day, or ""
    ''' when no header matched.
    ''' </summary>
    Public Function prnData1(ByVal strDay As String, ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB) As String
        Dim tmpDt As New DataTable
        Dim tmpDt2 As New DataTable
        Dim maxDay As String = ""
        Dim tmpSQL As String
        Dim tmpsb As New StringBuilder

        Dim TBA121 As String = "TBA121"
        Dim TBA122M As String = "TBA122M"
        Dim TBA122L As String = "TBA122L"

        tmpsb.Clear()
        If strDay.Trim = "" Then
            tmpSQL = " select *,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo." & TBA121
        Else
            tmpSQL = " select *,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo." & TBA121
            tmpSQL &= String.Format(" where C06>={0}", SqlInsert(strDay))
        End If
        DB_SER.objCmd.CommandText = tmpSQL
        DB_SER.objAdapt.SelectCommand = DB_SER.objCmd
        DB_SER.objAdapt.Fill(tmpDt)
        For I = 0 To tmpDt.Rows.Count - 1
            ' upDay is getdate() computed once by the source query, so every row carries the same
            ' value and the last assignment is enough.
            maxDay = tmpDt.Rows(I).Item("upDay")

            tmpSQL = String.Format(" Delete From TBA121 where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpsb.AppendLine(tmpSQL)

            tmpSQL = String.Format(" Delete From TBA122M where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpsb.AppendLine(tmpSQL)

            tmpSQL = String.Format(" Delete From TBA122L where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpsb.AppendLine(tmpSQL)

            tmpSQL = " insert into TBA121 (A01,C01,C02,C03,C04,C05,C06,C07,C08) values("
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C01")))
            ' Line breaks in the text columns C02 to C05 are turned into spaces before quoting.
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C02").ToString.Replace(vbCrLf, " "))) '廠商名稱 
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C03").ToString.Replace(vbCrLf, " "))) '廠商稅號
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C04").ToString.Replace(vbCrLf, " "))) '區域碼
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C05").ToString.Replace(vbCrLf, " "))) '廠商地址
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C06")))
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C07")))
            tmpSQL &= String.Format("{0})", SqlInsert(tmpDt.Rows(I).Item("C08")))
            tmpsb.AppendLine(tmpSQL)
            tmpSQL = " select * from ralsalioTooL.dbo." & TBA122M
            tmpSQL &= String.Format(" where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            DB_SER.objCmd.CommandText = tmpSQL
            DB_SER.objAdapt.SelectCommand = DB_SER.objCmd
            ' Each header costs one extra source query per detail table. tmpDt2 is Reset after
            ' each one so the next Fill starts with an empty schema.
            DB_SER.objAdapt.Fill(tmpDt2)
            For II = 0 To tmpDt2.Rows.Count - 1
                tmpSQL = " Insert into TBA122M (A01,A02,C01,C02,C03,C04,C05) values("
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("A01")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("A02")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C01")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C02")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C03"), True))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C04")))
                tmpSQL &= String.Format("{0})", SqlInsert(tmpDt2.Rows(II).Item("C05")))
                tmpsb.AppendLine(tmpSQL)
            Next
            tmpDt2.Clear()
            tmpDt2.Reset()

            tmpSQL = " select * from ralsalioTooL.dbo." & TBA122L
            tmpSQL &= String.Format(" where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            DB_SER.objCmd.CommandText = tmpSQL
            DB_SER.objAdapt.SelectCommand = DB_SER.objCmd
            DB_SER.objAdapt.Fill(tmpDt2)
            For II = 0 To tmpDt2.Rows.Count - 1
                tmpSQL = " Insert into TBA122L (A01,A02,C01,C02,C03,C04,C05) values("
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("A01")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("A02")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C01")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C02")))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C03"), True))
                tmpSQL &= String.Format("{0},", SqlInsert(tmpDt2.Rows(II).Item("C04")))
                tmpSQL &= String.Format("{0})", SqlInsert(tmpDt2.Rows(II).Item("C05")))
                tmpsb.AppendLine(tmpSQL)
            Next
            tmpDt2.Clear()
            tmpDt2.Reset()
        Next
        ' The batch runs even when it is empty, which happens when no headers matched.
        Call Exec_SqlMSAC(DB, tmpsb)
        tmpDt.Clear()
        tmpDt.Reset()
        Return maxDay

    End Function

    ''' <summary>
    ''' Copies TBA126, filtered on C10 &gt;= strDay when a day is given, in two passes. The first
    ''' pass groups by A01 so that each A01 gets a single delete. The second pass adds an insert for
    ''' every matching row, which can mean several per A01 when A02 differs. All deletes come before
    ''' any insert in the batch. If they were interleaved per row, a later row's delete would remove
    ''' the rows of the same A01 that were just inserted.
    ''' </summary>
    Public Function prnData2(ByVal strDay As String, ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB) As String
        Dim tmpDt As New DataTable
        Dim tmpDt2 As New DataTable
        Dim maxDay As String = ""
        Dim tmpSQL As String
        Dim tmpsb As New StringBuilder
        tmpsb.Clear()
        If strDay.Trim = "" Then
            tmpSQL = " select A01,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo.TBA126 group by A01"
        Else
            tmpSQL = " select A01,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo.TBA126 "
            tmpSQL &= String.Format(" where C10>={0} group by A01", SqlInsert(strDay))

        End If
        DB_SER.objCmd.CommandText = tmpSQL
        DB_SER.objAdapt.SelectCommand = DB_SER.objCmd
        DB_SER.objAdapt.Fill(tmpDt)
        For I = 0 To tmpDt.Rows.Count - 1
            maxDay = tmpDt.Rows(I).Item("upDay")
            tmpSQL = String.Format(" Delete From TBA126 where A01={0}", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpsb.AppendLine(tmpSQL)
        Next
        ' Reset is required here because the second query returns all columns, while the first
        ' returned only A01 and upDay.
        tmpDt.Clear()
        tmpDt.Reset()

        If strDay.Trim = "" Then
            tmpSQL = " select *,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo.TBA126 "
        Else
            tmpSQL = " select *,CONVERT(varchar(10),getdate(),111) as upDay from ralsalioTooL.dbo.TBA126 "
            tmpSQL &= String.Format(" where C10>={0}", SqlInsert(strDay))

        End If
        DB_SER.objCmd.CommandText = tmpSQL
        DB_SER.objAdapt.SelectCommand = DB_SER.objCmd
        DB_SER.objAdapt.Fill(tmpDt)


        ' Each insert lists all fourteen columns explicitly, so the local and source column names
        ' must match.
        For I = 0 To tmpDt.Rows.Count - 1
            tmpSQL = " Insert into TBA126 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12) values("
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("A01")))
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("A02")))
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C01")))
            '網班型號
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C02")))
            'machine_id
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C03")))
            '商檔名稱
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C04")))
            '收銀員
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C05")))
            '密碼
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C06")))
            '營業時間
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C07")))

            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C08")))

            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C09")))

            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C10")))
            tmpSQL &= String.Format("{0},", SqlInsert(tmpDt.Rows(I).Item("C11")))
            tmpSQL &= String.Format("{0})", SqlInsert(tmpDt.Rows(I).Item("C12")))
            tmpsb.AppendLine(tmpSQL)
        Next

        Call Exec_SqlMSAC(DB, tmpsb)
        tmpDt.Clear()
        tmpDt.Reset()
        ' maxDay was set in the first pass, so it is "" exactly when no TBA126 row matched the
        ' filter.
        Return maxDay

    End Function

End Module
