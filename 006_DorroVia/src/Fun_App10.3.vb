' Builds due-date alert lists and summary counts by staging matching rows in a named scratch table
' and then reading a filtered, ordered view of it into the caller's DataTable. The three
' date-based functions follow one order: drop any leftover scratch table, fill it with SELECT
' INTO, choose rows by the C58 combo code (A keeps rows due from today to the cutoff, B keeps rows
' dated before today, any other value keeps all), count the rows on each side of today, then drop
' the table in Finally. The order function hands all of its work to Business. The batch-collection
' function runs a chain of SQL that splits outstanding amounts per C04 by whether their age
' exceeds an allowed day count. Every function returns False on failure and puts the error text in
' ErrMessage.
Imports System.Text
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Text.RegularExpressions
Imports EZTSlogic

Partial Module Fun_App10
    ''' <summary>
    ''' Runs on the module-level AdoConn1 rather than the DB argument. Outputs go through ByRef:
    ''' strCount holds the staged row count, mydt2 holds the chosen rows, and myMsg, strNotExpired,
    ''' strBeExpired and leShow are set only when strComboC45 is "0".
    ''' </summary>
    Public Function fun_採購單到貨通知(ByRef DB As ClassDB, strComboDay As String, strComboC45 As String, strWHID As String, strComboC58 As String, strWHIDin As String, ByRef myMsg As String, ByRef mydt2 As System.Data.DataTable, ByRef leShow As Boolean, ByRef ErrMessage As String, ByRef strCount As String, ByRef strNotExpired As String, ByRef strBeExpired As String) As Boolean
        Dim sSql As String = ""
        ' s_Cdays is today's date string. It is the lower bound for case A and the split point
        ' between not-expired and expired.
        Dim s_Cdays As String = Cdays()
        Dim t_Cdays As String
        Dim RsCount As Long
        fun_採購單到貨通知 = False
        leShow = False
        ' "0" means no upper limit, so the far-future cutoff lets case A take every row from today
        ' on. For "7", the cutoff is today plus seven days as yyyy/MM/dd, and case A keeps rows
        ' due from today through that day inclusive.
        If strComboDay = "0" Then
            t_Cdays = "2599/12/31"
        Else
            t_Cdays = FormatDay(DateAdd(Microsoft.VisualBasic.DateInterval.Day, System.Convert.ToInt32(strComboDay), CDate(Cdays)), "yyyy/MM/dd")
        End If
        Try
            ' Clears any scratch table left by an earlier failed run, because SELECT INTO fails if
            ' the target table already exists.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmItemList10_616") & " ", RsCount, False, "")   '檢查是否有前一次暫存檔,先刪除
            sSql = String.Format("select a.A01,a.C09,a.C02,a.C01,a.C21 into {0} from TBB022 a ", Ft_Tb("frmItemList10_616"))
            sSql &= " inner join TBB023 b on a.A01=b.A01 and a.A02=b.A02"
            ' Keeps only header rows that have at least one detail line where C06 is below C03,
            ' that are not marked C06='Y', and that have a non-empty C21 date.
            sSql &= " where(b.C06 < b.C03)"
            sSql &= " and a.C06<>'Y' "
            sSql &= " and a.C21<>''"
            If Trim(strWHID) <> "" Then
                sSql &= " and a.C09='" & Replace(strWHID, "'", "''") & "'"
            End If
            If Trim(strWHIDin) <> "" Then
                ' strWHIDin is pasted into the SQL unchanged, so the caller must pass a ready-made
                ' comma-separated list of quoted codes.
                sSql &= " and a.C09 in (" & strWHIDin & ")"
            End If
            ' Header columns are grouped because the inner join repeats a header once per
            ' qualifying detail line. Grouping leaves one row per header.
            sSql &= " group by a.A01,a.C09,a.C02,a.C01,a.C21"
            AdoConn1.objCmd.CommandText = sSql
            ' ExecuteNonQuery on SELECT INTO returns the number of rows inserted, so strCount is
            ' the number of distinct staged headers.
            strCount = CStr(AdoConn1.objCmd.ExecuteNonQuery())
            ' Clears the caller's table first so that Fill does not append to rows from a previous
            ' call.
            mydt2.Clear()
            Select Case Trim(strComboC58)
                Case "A"  '即將到期
                    sSql = " select 0 as sNo,a.C09,b.C01 as C09N,a.A01,a.C02,c.C02 as C02N,a.C01,a.C21"
                    sSql &= " from ((" & Ft_Tb("frmItemList10_616") & " a left join TBA106 b on a.C09=b.A01)"
                    sSql &= " left join TBA006 c on a.C02=c.A01)"
                    ' The dates are compared as strings, which orders correctly only while C21,
                    ' Cdays() and t_Cdays share the same zero-padded year-month-day layout.
                    sSql &= " where a.C21 >= '" & s_Cdays & "' and a.C21<='" & t_Cdays & "'"
                    sSql &= " order by a.C21 desc"
                Case "B"  '已到期
                    sSql = " select 0 as sNo,a.C09,b.C01 as C09N,a.A01,a.C02,c.C02 as C02N,a.C01,a.C21"
                    sSql &= " from ((" & Ft_Tb("frmItemList10_616") & " a left join TBA106 b on a.C09=b.A01)"
                    sSql &= " left join TBA006 c on a.C02=c.A01)"
                    sSql &= " where a.C21 < '" & s_Cdays & "'"
                    sSql &= " order by a.C21 desc"
                Case Else
                    sSql = " select 0 as sNo,a.C09,b.C01 as C09N,a.A01,a.C02,c.C02 as C02N,a.C01,a.C21"
                    sSql &= " from ((" & Ft_Tb("frmItemList10_616") & " a left join TBA106 b on a.C09=b.A01)"
                    sSql &= " left join TBA006 c on a.C02=c.A01)"
                    sSql &= " order by a.C21 desc"
            End Select
            AdoConn1.objCmd.CommandText = sSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            ' The counts and the message are built only for C45 code "0". With any other code,
            ' myMsg, the counts and leShow keep their earlier values, except that leShow stays
            ' False.
            If strComboC45 = "0" Then
                sSql = " select count(*) from " & Ft_Tb("frmItemList10_616") & " where C21 >= '" & s_Cdays & "'"
                strNotExpired = Fun_GetData(AdoConn1, sSql, False)
                sSql = " select count(*) from " & Ft_Tb("frmItemList10_616") & " where C21 < '" & s_Cdays & "'"
                strBeExpired = Fun_GetData(AdoConn1, sSql, False)
                '新增即將到期單數量2019/2/19
                myMsg = String.Format("預計到貨中:{0}, ", strCount)
                myMsg &= String.Format("未到期:{0}, ", strNotExpired)
                ' This middle figure is the row count of mydt2 after the C58 filter, so it follows
                ' whichever case was chosen above rather than a separate query.
                myMsg &= String.Format("即將到期:{0}, ", mydt2.Rows.Count)
                myMsg &= String.Format("已到期:{0}", strBeExpired)
                myMsg = fw(myMsg)
                ' The alert is raised only when at least one staged row is due today or later.
                ' CDBL_X turns the count string from Fun_GetData into a number for the test.
                If CDBL_X(strNotExpired) > 0 Then leShow = True
            End If
            fun_採購單到貨通知 = True
        Catch ex As Exception
            ' Takes the text from Err rather than ex.Message. The Finally drop still runs after
            ' this.
            ErrMessage = Err.Description
            fun_採購單到貨通知 = False
        Finally
            ' Drops the scratch table on both success and failure, so a failed run does not block
            ' the next SELECT INTO.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmItemList10_616") & " ", RsCount, False, "")
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as the function above, but stages TBB009L rows and checks dates
    ''' against a computed end date, C53End, instead of a stored column. strComboC45 picks which
    ''' rows are staged and also decides whether the C58 filter and the counts apply.
    ''' </summary>
    Public Function fun_報價Flag(ByRef DB As ClassDB, strComboDay As String, strComboC45 As String, strComboC63 As String, strComboC58 As String, strComboInC63 As String, ByRef myMsg As String, ByRef mydt2 As System.Data.DataTable, ByRef leShow As Boolean, ByRef ErrMessage As String, ByRef strCount As String, ByRef strNotExpired As String, ByRef strBeExpired As String) As Boolean
        Dim sSql As String = ""
        Dim s_Cdays As String = Cdays()
        Dim t_Cdays As String
        Dim RsCount As Long
        fun_報價Flag = False
        leShow = False
        If strComboDay = "0" Then
            t_Cdays = "2599/12/31"
        Else
            t_Cdays = FormatDay(DateAdd(Microsoft.VisualBasic.DateInterval.Day, System.Convert.ToInt32(strComboDay), CDate(Cdays)), "yyyy/MM/dd")
        End If
        Try
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBB009LEND_170818") & " ", RsCount, False, "")   '檢查是否有前一次暫存檔,先刪除
            ' C53End is built in SQL from C53 moved by C58 through Ft_DateAdd, then formatted by
            ' Ft_yMd. The later string comparisons with s_Cdays and t_Cdays depend on that layout.
            sSql = " select C44 as sNo,C63,A01,C04,C15,C53 ,"
            sSql &= Ft_yMd(Ft_DateAdd(3, "C58", "C53")) & " as C53End"
            sSql &= " into " & Ft_Tb("TBB009LEND_170818") & " from TBB009L "
            ' C45 is always filtered by the quote-escaped combo value. The C63 single-code filter
            ' and the pasted C63 IN list can both apply together.
            sSql &= " where C45='" & Replace(strComboC45, "'", "''") & "'"
            If Trim(strComboC63) <> "" Then sSql &= " and C63='" & Replace(strComboC63, "'", "''") & "'"
            If Trim(strComboInC63) <> "" Then sSql &= " and C63 in (" & strComboInC63 & ")"
            AdoConn1.objCmd.CommandText = sSql
            ' strCount is the number of TBB009L rows staged for this C45 value.
            strCount = CStr(AdoConn1.objCmd.ExecuteNonQuery())
            mydt2.Clear()
            ' The C58 combo is honoured only for C45 code "0". Every other code falls to the
            ' unfiltered list ordered by C53End.
            If strComboC45 = "0" Then
                Select Case Trim(strComboC58)
                    Case "A"  '即將到期
                        ' C63 and C04 are replaced by their lookup names from TBA106 and TBA037.
                        ' The left joins keep a row even when its code has no match, giving a null
                        ' name.
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009LEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " where a.C53End >= '" & s_Cdays & "' and C53End<='" & t_Cdays & "'"
                        sSql &= " order by a.C53End desc"
                    Case "B"  '已到期
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009LEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " where a.C53End < '" & s_Cdays & "'"
                        sSql &= " order by a.C53End desc"
                    Case Else
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009LEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " order by a.C53End desc"
                End Select
            Else
                ' For codes other than "0", the whole staged set is listed and no counts or
                ' message are produced.
                sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                sSql &= " from ((" & Ft_Tb("TBB009LEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                sSql &= " left join TBA037 c on a.C04=c.A01)"
                sSql &= " order by a.C53End desc"
            End If
            AdoConn1.objCmd.CommandText = sSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            ' Both counts split the staged rows at today on C53End, so strNotExpired plus
            ' strBeExpired covers every staged row whose C53End is not null.
            If strComboC45 = "0" Then
                sSql = " select count(*) from " & Ft_Tb("TBB009LEND_170818") & " where C53End >= '" & s_Cdays & "'"
                strNotExpired = Fun_GetData(AdoConn1, sSql, False)
                sSql = " select count(*) from " & Ft_Tb("TBB009LEND_170818") & " where C53End < '" & s_Cdays & "'"
                strBeExpired = Fun_GetData(AdoConn1, sSql, False)
                '新增即將到期單數量2019/2/19
                myMsg = String.Format("報價中:{0}, ", strCount)
                myMsg &= String.Format("未到期:{0}, ", strNotExpired)
                myMsg &= String.Format("即將到期:{0}, ", mydt2.Rows.Count)
                myMsg &= String.Format("已到期:{0}", strBeExpired)
                myMsg = fw(myMsg)
                If CDBL_X(strNotExpired) > 0 Then leShow = True
            End If
            fun_報價Flag = True
        Catch ex As Exception
            ErrMessage = Err.Description
            fun_報價Flag = False
        Finally
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBB009LEND_170818") & " ", RsCount, False, "")
        End Try
    End Function
    '_170818國外報價
    Public Function fun_國外報價Flag(ByRef DB As ClassDB, strComboDay As String, strComboC45 As String, strComboC63 As String, strComboC58 As String, ByRef myMsg As String, ByRef mydt2 As System.Data.DataTable, ByRef leShow As Boolean, ByRef ErrMessage As String, ByRef strCount As String, ByRef strNotExpired As String, ByRef strBeExpired As String) As Boolean
        ' Uses the same sequence as fun_報價Flag over TBB009Q with its own scratch table, and
        ' accepts only the single C63 code, not an IN list.
        Dim sSql As String = ""
        Dim s_Cdays As String = Cdays()
        Dim t_Cdays As String
        Dim RsCount As Long
        fun_國外報價Flag = False
        leShow = False
        If strComboDay = "0" Then
            t_Cdays = "2599/12/31"
        Else
            t_Cdays = FormatDay(DateAdd(Microsoft.VisualBasic.DateInterval.Day, System.Convert.ToInt32(strComboDay), CDate(Cdays)), "yyyy/MM/dd")
        End If
        Try
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBB009QEND_170818") & " ", RsCount, False, "")   '檢查是否有前一次暫存檔,先刪除
            sSql = " select C44 as sNo,C63,A01,C04,C15,C53 ,"
            sSql &= Ft_yMd(Ft_DateAdd(3, "C58", "C53")) & " as C53End"
            sSql &= " into " & Ft_Tb("TBB009QEND_170818") & " from TBB009Q "
            ' The C45 filter and the optional C63 filter are quote-escaped, so codes that contain
            ' apostrophes still form valid SQL.
            sSql &= " where C45='" & Replace(strComboC45, "'", "''") & "'"
            If Trim(strComboC63) <> "" Then sSql &= " and C63='" & Replace(strComboC63, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = sSql
            strCount = CStr(AdoConn1.objCmd.ExecuteNonQuery())
            mydt2.Clear()
            If strComboC45 = "0" Then
                Select Case Trim(strComboC58)
                    Case "A"  '即將到期
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009QEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " where a.C53End >= '" & s_Cdays & "' and C53End<='" & t_Cdays & "'"
                        sSql &= " order by a.C53End desc"
                    Case "B"  '已到期
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009QEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " where a.C53End < '" & s_Cdays & "'"
                        sSql &= " order by a.C53End desc"
                    Case Else
                        sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                        sSql &= " from ((" & Ft_Tb("TBB009QEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                        sSql &= " left join TBA037 c on a.C04=c.A01)"
                        sSql &= " order by a.C53End desc"
                End Select
            Else
                sSql = " select a.sNo,b.C01 as C63,a.A01,c.C02 as C04,a.C15,a.C53,a.C53End "
                sSql &= " from ((" & Ft_Tb("TBB009QEND_170818") & " a left join TBA106 b on a.C63=b.A01)"
                sSql &= " left join TBA037 c on a.C04=c.A01)"
                sSql &= " order by a.C53End desc"
            End If
            AdoConn1.objCmd.CommandText = sSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            If strComboC45 = "0" Then
                sSql = " select count(*) from " & Ft_Tb("TBB009QEND_170818") & " where C53End >= '" & s_Cdays & "'"
                strNotExpired = Fun_GetData(AdoConn1, sSql, False)
                sSql = " select count(*) from " & Ft_Tb("TBB009QEND_170818") & " where C53End < '" & s_Cdays & "'"
                strBeExpired = Fun_GetData(AdoConn1, sSql, False)
                '新增即將到期單數量2019/2/19
                myMsg = String.Format("報價中:{0}, ", strCount)
                myMsg &= String.Format("未到期:{0}, ", strNotExpired)
                myMsg &= String.Format("即將到期:{0}, ", mydt2.Rows.Count)
                myMsg &= String.Format("已到期:{0}", strBeExpired)
                myMsg = fw(myMsg)
                If CDBL_X(strNotExpired) > 0 Then leShow = True
            End If
            fun_國外報價Flag = True
        Catch ex As Exception
            ErrMessage = Err.Description
            fun_國外報價Flag = False
        Finally
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("TBB009QEND_170818") & " ", RsCount, False, "")
        End Try
    End Function


    '訂單
    Public Function fun_訂單Flag(ByRef DB As ClassDB, str方式 As String, str起始日 As String, str終止日 As String, str預計出貨起日 As String, str預計出貨止日 As String,
                                 str倉庫代號 As String, ByRef mydt2 As System.Data.DataTable, ByRef le訂單顯示 As Integer, ByRef le訂單缺貨 As Integer,
                                 ByRef le預計出貨 As Integer, ByRef le預計超過 As Integer, ByRef le預計超過all As Integer, ByRef ErrMessage As String) As Boolean
        ' Delegates the work to Business.fun_Main_OrderFlag, always with mode "A" and the module
        ' value PuC153. The counter arguments are ByRef, so that call fills them directly for the
        ' caller.
        Dim myBus As New Business
        If myBus.fun_Main_OrderFlag(DB, "A", str起始日, str終止日, str預計出貨起日, str預計出貨止日, str倉庫代號, mydt2, le訂單顯示, le訂單缺貨,
            le預計出貨, le預計超過, le預計超過all, PuC153, ErrMessage) = False Then
            ' Copies the delegate's error text into Err.Description as well as returning it
            ' through ErrMessage.
            Err.Description = ErrMessage
            fun_訂單Flag = False
        Else
            fun_訂單Flag = True
        End If
    End Function

    '171115整批收款
    Public Function fun_整批收款Flag(ByRef DB As ClassDB, ByRef mydt2 As System.Data.DataTable,
                                        strType As String, strWhInsql As String, ByRef ErrMessage As String, Optional optUptb As String = "") As Boolean
        ' Works on the DB argument. When optUptb is empty it fills mydt2, and otherwise it writes
        ' totals into the table named by optUptb.
        Try
            Dim strSQL As String
            Dim mySb As New StringBuilder
            Dim tmpCnt As Long
            mySb.Clear()
            ' Drops both scratch tables first. The final drops sit inside Try, so after an
            ' exception this opening step is what clears them.
            mySb.AppendLine("drop table " & Ft_Tb("171115_整批收款List"))
            mySb.AppendLine("drop table " & Ft_Tb("171115_整批收款"))
            Call Exec_SQL(DB, mySb, 0, False, "")
            mySb.Clear()
            ' Each row is one C01/C04 group with an outstanding amount C37 minus C38. msgday
            ' starts as the global allowance PuC746. Tradday and Expiredday both start as the day
            ' count from C01 to today.
            strSQL = " SELECT a.C01,a.C04,b.C02 as C04N,SUM(a.C37 - a.C38) as money1," & Ft_Cdbl(PuC746) & " as msgday,"
            strSQL &= ft_datediff(Mssql_Filed_datediff.DateDiff_Day, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            strSQL &= ft_datediff(Mssql_Filed_datediff.DateDiff_Day, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            strSQL &= " into " & Ft_Tb("171115_整批收款") & " FROM tbb009 a left join TBA037 b on a.C04=b.A01"
            '190103改為帳款總金額
            strSQL &= " where a.C37 - a.C38 > 0"
            If Trim(strWhInsql) <> "" Then
                strSQL &= " and a.C43 in (" & strWhInsql & ")"
            End If
            strSQL &= " group by a.C01,a.C04,b.C02"
            mySb.AppendLine(strSQL)
            ' Blanks the missing lookup names so that the later grouping on C04N treats them as
            ' empty text instead of null.
            strSQL = " update " & Ft_Tb("171115_整批收款") & " set C04N='' where C04N is null"
            mySb.AppendLine(strSQL)
            ' When PuC763 is "A", each C04 that has a non-zero C50 in TBA037 uses that value as
            ' its own allowance in place of PuC746.
            If PuC763 = "A" Then
                strSQL = Ft_Update_Join(Ft_Tb("171115_整批收款"), "TBA037", "a.msgday=b.C50", "a.C04=b.A01", "b.C50 <> 0")
                mySb.AppendLine(strSQL)
            End If
            ' Expiredday becomes the number of days past the allowance, clamped to zero on the
            ' next line. With msgday 30, a row aged 40 days gets 10, and one aged 10 days gets
            ' -20, which becomes 0.
            strSQL = " update " & Ft_Tb("171115_整批收款") & " set Expiredday=Expiredday-msgday"
            mySb.AppendLine(strSQL)
            strSQL = " update " & Ft_Tb("171115_整批收款") & " set Expiredday=0 where Expiredday<=0"
            mySb.AppendLine(strSQL)
            ' Type A removes rows still within the allowance, leaving only overdue amounts. Type B
            ' removes overdue rows. Any other type keeps both.
            If strType = "A" Then
                strSQL = " Delete From " & Ft_Tb("171115_整批收款") & " where  Tradday <=msgday"
                mySb.AppendLine(strSQL)
            ElseIf strType = "B" Then
                strSQL = " Delete From " & Ft_Tb("171115_整批收款") & " where  Tradday >msgday"
                mySb.AppendLine(strSQL)
            End If
            ' Rows within the allowance are summed into both money1 and money2. The next statement
            ' then zeroes money2, so these rows carry only money1.
            strSQL = " select sum(money1) as money1,sum(money1) as money2,C04,C04N,msgday,max(Expiredday) as Expiredday into " & Ft_Tb("171115_整批收款List")
            strSQL &= " from " & Ft_Tb("171115_整批收款") & " where Tradday <=msgday"
            strSQL &= " group by C04,C04N,msgday"
            mySb.AppendLine(strSQL)
            ' Must run before the insert below. Otherwise the overdue totals inserted into money2
            ' would be wiped as well.
            strSQL = "update " & Ft_Tb("171115_整批收款List") & " set money2=0"
            mySb.AppendLine(strSQL)
            ' Overdue rows are added as separate rows with money1 0 and their sum in money2.
            ' Example: with msgday 30, a customer with 1000 aged 10 days and 500 aged 40 days
            ' gives (1000,0,Expiredday 0) and (0,500,Expiredday 10).
            strSQL = " insert into " & Ft_Tb("171115_整批收款List") & " (money1,money2,C04,C04N,msgday,Expiredday)"
            strSQL &= " select 0,sum(money1)as money2,C04,C04N,msgday,max(Expiredday) as Expiredday from " & Ft_Tb("171115_整批收款") & " where Tradday >msgday"
            strSQL &= " group by C04,C04N,msgday"
            mySb.AppendLine(strSQL)
            Call Exec_SQL(DB, mySb, 0, True, "")
            ' Regroups the list, so the example customer becomes one row with amt1 1000, amt2 500,
            ' Qty 30 and Expiredday 10. Under type A the 1000 row was deleted earlier, so amt1 is
            ' 0.
            If optUptb = "" Then
                strSQL = " Select C04,C04N,sum(money1) as amt1,"
                strSQL &= " sum(money2) as amt2,"
                strSQL &= " msgday as Qty,"
                strSQL &= " max(Expiredday) as Expiredday from " & Ft_Tb("171115_整批收款List")
                strSQL &= " Group by C04,C04N,msgday"
                strSQL &= " order by C04"
                DB.objCmd.CommandText = strSQL
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(mydt2)

            Else
                ' Drops any leftover copy first so that the SELECT INTO below can create the
                ' grouping table.
                Call Exec_SQL(DB, "drop table " & Ft_Tb("181218_整批收款Group") & " ", tmpCnt, False, "")   '新建資料表,先刪除
                strSQL = " Select C04,"
                strSQL &= " sum(money2) as 應收帳款到期金額總計"
                strSQL &= "  into " & Ft_Tb("181218_整批收款Group") & " from " & Ft_Tb("171115_整批收款List")
                strSQL &= " Group by C04,C04N,msgday"
                strSQL &= " order by C04"
                DB.objCmd.CommandText = strSQL
                DB.objCmd.ExecuteNonQuery()
                '加入新欄位數量
                strSQL = Ft_Update_Join(Ft_Tb(optUptb), Ft_Tb("181218_整批收款Group"), "a.應收帳款到期金額總計=b.應收帳款到期金額總計", "a.A01=b.C04")
                ' Copies each C04's overdue total into the optUptb table's column of the same
                ' name, matched on its A01. That column must already exist there.
                DB.objCmd.CommandText = strSQL
                DB.objCmd.ExecuteNonQuery()
                '刪除新檔
                Call Exec_SQL(DB, "drop table " & Ft_Tb("181218_整批收款Group") & " ", tmpCnt, False, "")
            End If

            ' This cleanup runs only when every earlier step succeeded.
            mySb.Clear()
            mySb.AppendLine("drop table " & Ft_Tb("171115_整批收款List"))
            mySb.AppendLine("drop table " & Ft_Tb("171115_整批收款"))
            Call Exec_SQL(DB, mySb, 0, False, "")
        Catch ex As Exception
            ErrMessage = Err.Description
            fun_整批收款Flag = False
            Exit Function
        End Try
        ' Reached only when nothing threw, because the Catch exits with False.
        fun_整批收款Flag = True
    End Function
End Module
