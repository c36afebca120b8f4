' DtillUpdate saves the quotation's two detail grids and recalculates the header for the current
' A01/A02 key. It creates empty temp copies of TBB010Q and TBB011Q and fills them from the
' non-blank rows of mydt2 and mydt3. It stops the save if there is nothing to store, then replaces
' the stored rows with the temp contents. Next it recomputes the TBB009Q totals from sums over the
' temp tables, and only then drops them. It reads form state throughout: mydt2, mydt3, TxtA01,
' ComboA02, TxtC25 and TxtC26.
Imports System.Text
Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    '審核
    ''' <summary>
    ''' Writes the receivable lines (mydt2) and deposit lines (mydt3) into temp tables, then
    ''' replaces the stored rows for this A01/A02 and recalculates the TBB009Q header. Always
    ''' returns an empty string; failures are raised through Err instead.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB, _
      ByVal strEditSno As String) As String
        Dim i As Integer
        ' j is the item number written as the third value of each row. It restarts at 1 for each
        ' grid and only advances on saved rows, so skipped blank rows leave no gaps.
        Dim j As Integer = 1
        Dim mydt As DataTable = New DataTable
        ' Set when either grid contributes at least one row. It is checked after both loops to
        ' block a save that has no detail at all.
        Dim HasDtill As Boolean = False
        Dim strSQL As String
        Dim sbSql As New StringBuilder
        '押金小計
        Dim FDN1 As Double = 0
        ' FDN1 and FDN2 are only used in the non-MSSQL branch. FDNtol and FDN are never changed,
        ' so C14 and C30 are written as 0 there, as in the MSSQL branch.
        Dim FDN2 As Double = 0
        Dim FDNtol As Double = 0
        Dim FDN As Double = 0

        sbSql.Length = 0
        ' "where 1=0" copies the column layout of TBB010Q with no rows. This lets the inserts
        ' below use the same LangTBHand column list as the real table.
        strSQL = " select * into " & Ft_TableTemp("TBB010QTemp") & " from TBB010Q where 1=0 "
        sbSql.AppendLine(strSQL)
        strSQL = " select *  into " & Ft_TableTemp("TBB011QTemp") & " from TBB011Q where 1=0 "
        sbSql.AppendLine(strSQL)
        Exec_SqlMSAC(DB, sbSql)
        ''單頭上層Sqlend


        '1.Deal應收
        j = 1
        sbSql.Clear()
        ' A row is skipped when column 1 is empty or null. Appending "" turns DBNull into an empty
        ' string before Trim. For example, with grid rows 0, 1 and 2 where row 1 is blank, rows 0
        ' and 2 are stored as items 1 and 2.
        For i = 0 To mydt2.Rows.Count - 1
            If Trim(mydt2.Rows(i)(1) & "") = "" Then
            Else
                ' Values must follow the order of the LangTBHand("TBB010Q") column list exactly. A
                ' column added there needs a value at the matching position here.
                strSQL = " insert into " & Ft_TableTemp("TBB010QTemp") & " (" & LangTBHand("TBB010Q") & ") values ("

                strSQL = strSQL & SqlInsert(Me.TxtA01.Text) & ","
                strSQL = strSQL & SqlInsert(Me.ComboA02.SelectedValue) & ","
                strSQL = strSQL & SqlInsert(j, True) & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(1) & "") & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)(3)), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)(4)), PuC748) & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(11)) & ","
                strSQL = strSQL & SqlInsert("") & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)(5)), PuC748) & ","

                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(6) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(7) & "") & ","
                strSQL = strSQL & SqlInsert("") & ","
                strSQL = strSQL & SqlInsert("") & ","
                strSQL = strSQL & SqlInsert("") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(20) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(8) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(10) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(13) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(14) & "") & ","
                strSQL = strSQL & SqlInsert(mydt2.Rows(i)(15) & "") & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)("C21") & ""), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)(17) & ""), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt2.Rows(i)(18) & ""), PuC748) & ","
                strSQL = strSQL & SqlInsert("") & ","
                ' The trailing columns are filled with fixed zeros and empty strings, not with
                ' grid data.
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0})", SqlInsert(""))
                sbSql.AppendLine(strSQL)
                j = j + 1
                HasDtill = True
            End If
        Next
        ' All receivable inserts go to the database as one batch, and only when at least one row
        ' was built.
        If sbSql.Length > 0 Then
            Exec_SqlMSAC(DB, sbSql)
        End If
        sbSql.Clear()
        '2.Deal押金
        j = 1
        sbSql.Clear()
        For i = 0 To mydt3.Rows.Count - 1
            ' Deposit rows are kept or skipped on column 2 rather than column 1.
            If Trim(mydt3.Rows(i)(2) & "") = "" Then
            Else
                Dim msg = ""
                ' Each deposit row is checked on columns 3, 4 and 7 before it is inserted. On
                ' failure the returned message is raised through Err. This ends the method before
                ' the stored TBB010Q/TBB011Q rows are deleted, so they stay unchanged.
                If ChackFun.ChacNegativeNumberQty(CStr(mydt3.Rows(i)(3) & ""), mydt3.Rows(i)(4) & "", mydt3.Rows(i)(7) & "", msg) = False Then
                    Err.Description = msg
                    Err.Raise(1)
                End If
                strSQL = " insert into " & Ft_TableTemp("TBB011QTemp") & " (" & LangTBHand("TBB011Q") & ") values ("
                strSQL = strSQL & SqlInsert(Me.TxtA01.Text) & ","
                strSQL = strSQL & SqlInsert(Me.ComboA02.SelectedValue) & ","
                strSQL = strSQL & SqlInsert(j, True) & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(2) & "") & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)(4)), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)(6)), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)(7)), PuC748) & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(14)) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)(8)), PuC748) & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(11) & "") & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(12)) & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(13) & "") & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(18) & "") & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(19) & "") & ","
                strSQL = strSQL & SqlInsert(mydt3.Rows(i)(20) & "") & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)("C14") & ""), PuC748) & ","
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)("C15") & ""), PuC748) & ","
                ' These two values are addressed through the ItemColC16 and ItemColFlag column
                ' keys instead of fixed positions.
                strSQL = strSQL & Sqlnume_9Q(CStr(mydt3.Rows(i)(ItemColC16) & ""), PuC748) & ","
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(mydt3.Rows(i)(ItemColFlag) & ""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                strSQL = strSQL & String.Format("{0},", SqlInsert(""))
                ' The remaining deposit columns get fixed zero or empty values; the first two
                ' zeros go through the same numeric formatting as the amount columns.
                strSQL = strSQL & String.Format("{0},", Sqlnume_9Q("0", PuC748))
                strSQL = strSQL & String.Format("{0},", Sqlnume_9Q("0", PuC748))
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0},", SqlInsert("0", True))
                strSQL = strSQL & String.Format("{0})", SqlInsert("0", True))
                sbSql.AppendLine(strSQL)
                j = j + 1
                HasDtill = True
            End If
        Next
        If sbSql.Length > 0 Then
            Exec_SqlMSAC(DB, sbSql)
        End If
        sbSql.Clear()

        ' A save with no detail rows is still allowed when TxtC25 or TxtC26 is non-zero. The text
        ' is compared numerically to 0.
        If HasDtill = False AndAlso (TxtC25.Text = 0 And TxtC26.Text = 0) Then
            Err.Description = fw("錯誤!!無任何明細資料，無法存檔!!")
            Err.Raise(1)
        End If


        '2.刪除table 資料
        sbSql.Clear()
        ' Quotes are doubled so the key can be embedded as a literal. Deleting every row for the
        ' key and then reinserting from temp replaces the whole detail set, including rows the
        ' user removed from the grids.
        strSQL = " Delete From TBB010Q Where A01='" & Me.TxtA01.Text.Replace("'", "''") & "' and A02='" & CStr("" & ComboA02.SelectedValue).Replace("'", "''") & "'"
        sbSql.AppendLine(strSQL)
        strSQL = " Delete From TBB011Q Where A01='" & Me.TxtA01.Text.Replace("'", "''") & "' and A02='" & CStr("" & ComboA02.SelectedValue).Replace("'", "''") & "'"
        sbSql.AppendLine(strSQL)
        '4.insert into table (最後才關)
        strSQL = " Insert Into TBB010Q select " & LangTBHand("TBB010Q") & " from " & Ft_TableTemp("TBB010QTemp")
        sbSql.AppendLine(strSQL)
        strSQL = " Insert Into TBB011Q select " & LangTBHand("TBB011Q") & " from " & Ft_TableTemp("TBB011QTemp")
        sbSql.AppendLine(strSQL)
        If sbSql.Length > 0 Then
            Exec_SqlMSAC(DB, sbSql)
        End If
        '------------------------------------------------------------------------------------------------------
        '重算單頭Start

        sbSql.Clear()
        ' On MSSQL one UPDATE computes everything, and isnull makes an empty temp table sum to 0.
        ' For example, C35=100, C36=50, deposit C04 total 200 and receivable C03 total 300 give
        ' C10=200, C11=300 and C15=650.
        If PubDBType = "MSSQL" Then
            strSQL = " Update TBB009Q set "
            strSQL = strSQL & " C10=(select isnull(Sum(C04),0) from " & Ft_TableTemp("TBB011QTemp") & "),"
            strSQL = strSQL & " C11=(select isnull(Sum(C03),0) from " & Ft_TableTemp("TBB010QTemp") & "),"
            strSQL = strSQL & " C14=0,"
            strSQL = strSQL & " C30=0,"
            strSQL = strSQL & " C15=C35+C36+(select isnull(Sum(C04),0) from " & Ft_TableTemp("TBB011QTemp") & ") + (select isnull(Sum(C03),0) from " & Ft_TableTemp("TBB010QTemp") & ")"
            strSQL = strSQL & " where A01='" & Me.TxtA01.Text.Replace("'", "''") & "'"
            strSQL = strSQL & " and A02='" & CStr("" & ComboA02.SelectedValue).Replace("'", "''") & "'"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()
        Else
            ' Other databases fetch the two sums first through Fun_GetData on AdoConn1. The UPDATE
            ' then writes them as literal numbers through DB.objCmd.
            strSQL = "select " & Ft_IIF_ISnull_Sum("C04") & " from " & Ft_TableTemp("TBB011QTemp")
            FDN1 = Fun_GetData(AdoConn1, strSQL)
            strSQL = "select " & Ft_IIF_ISnull_Sum("C03") & " from " & Ft_TableTemp("TBB010QTemp")
            FDN2 = Fun_GetData(AdoConn1, strSQL)
            strSQL = " Update TBB009Q set "
            strSQL = strSQL & " C10=" & CStr(FDN1) & ","
            strSQL = strSQL & " C11=" & CStr(FDN2) & ","
            strSQL = strSQL & " C14=" & CStr(FDNtol) & ","
            ' C15 is first set to the sum of deposits and receivables only. The next statement
            ' adds C35 and C36, matching the MSSQL result.
            strSQL = strSQL & " C15=" & CStr(FDN1 + FDN2) & ","
            strSQL = strSQL & " C30=" & CStr(FDN)
            strSQL = strSQL & " where A01='" & Me.TxtA01.Text.Replace("'", "''") & "'"
            strSQL = strSQL & " and A02='" & CStr("" & ComboA02.SelectedValue).Replace("'", "''") & "'"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            ' This runs as a separate UPDATE so the database adds the stored C35 and C36 to the
            ' C10 and C11 values just written.
            strSQL = " Update TBB009Q set C15=(C11+C10+C35+C36)"
            strSQL = strSQL & " where A01='" & Me.TxtA01.Text.Replace("'", "''") & "'"
            strSQL = strSQL & " and A02='" & CStr("" & ComboA02.SelectedValue).Replace("'", "''") & "'"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()
        End If
        '重算單頭End 
        sbSql.Clear()
        ' The temp tables are dropped last because both recalculation branches read their sums
        ' from them.
        strSQL = " Drop Table " & Ft_TableTemp("TBB010QTemp")
        sbSql.AppendLine(strSQL)
        strSQL = " Drop Table " & Ft_TableTemp("TBB011QTemp")
        sbSql.AppendLine(strSQL)
        Exec_SqlMSAC(DB, sbSql)

        Return ""
    End Function
End Class
