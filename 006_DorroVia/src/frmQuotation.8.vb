' Replaces the detail rows of one document, keyed by TxtA01 and the ComboA02 selection, and
' refreshes its totals in TBB009L. DtillUpdate first creates two empty temp tables shaped like
' TBB010L and TBB011L and fills them from the mydt2 and mydt3 grids. It then checks that some
' detail exists, deletes the stored rows for the key, copies in the staged rows, recomputes the
' header sums from the temp tables, and drops them last. Failures are reported through Err.Raise
' rather than the return value, so the caller must handle them.
Imports System.Text
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

#Region "DtillUpdate"
    ''' <summary>
    ''' Returns an empty string on success; any failed check raises an error instead. The same DB
    ''' command object runs every statement, and the steps must stay in this order because the
    ''' totals read the temp tables before they are dropped.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB, ByVal strEditSno As String) As String
        Dim StrSqlCmd As String
        Dim Appcnt As Integer
        Dim auno As Integer = 1
        Dim newdt As New DataTable
        Dim Mflag As Boolean = False
        Dim StrCC As New StringBuilder
        Dim colele1 As Double = 0
        Dim colele2 As Double = 0
        Dim colele3 As Double = 0
        Dim colele4 As Double = 0
        StrCC.Length = 0
        '---------------------------------------------------------------
        '---------------------------------------------------------------
        StrSqlCmd = " select * into " & MLogin.Ft_TableTemp("TBB010LTemp") & " from TBB010L where 1=0 "
        ' The SELECT INTO with WHERE 1=0 copies TBB010L's columns but no rows. Ft_TableTemp
        ' supplies the temp name, and the same call is repeated wherever the table is filled,
        ' summed or dropped.
        StrCC.AppendLine(StrSqlCmd)

        StrSqlCmd = " select *  into " & MLogin.Ft_TableTemp("TBB011LTemp") & " from TBB011L where 1=0 "
        StrCC.AppendLine(StrSqlCmd)
        ' Both temp tables are created in one batch before any insert refers to them.
        Fun_Days.Exec_SqlMSAC(DB, StrCC)
        ' auno is the sequence number and counts only rows that are actually written. For example,
        ' if grid rows 0 and 2 have items and row 1 is blank, they get 1 and 2.
        auno = 1

        StrCC.Clear()
        For Appcnt = 0 To mydt2.Rows.Count - 1
            ' Rows with a blank item column are skipped, so trailing empty grid lines are never
            ' saved.
            If Fun_App10.Trim(mydt2.Rows(Appcnt).Item(ColC01) & "") <> "" Then

                ' The values below must stay in the same order and count as the column list
                ' returned by LangTBHand for TBB010L.
                StrSqlCmd = " insert into " & MLogin.Ft_TableTemp("TBB010LTemp") & " (" & MBastIn.LangTBHand("TBB010L") & ") values ("
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(TxtA01.Text, False) & ","  '單號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("A", False) & ","  '型態 'A'
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(auno, True) & ","  '序號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC01) & "", False) & ","  '項次
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC02), True) & ","  '代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC03), True) & ","  '名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC04), False) & ","  '單位
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '說明
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC07), True) & ","  '數量
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC09) & "", False) & ","  '報價
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC10) & "", False) & ","  '成本
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '比較電腦代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '比較電腦名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '製表號棧
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColFlag) & "", False) & ","  '建置方式
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC15) & "", False) & ","  'Buy URL
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC17) & "", False) & ","  '廠商代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC18) & "", False) & ","  '廠商名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC19) & "", False) & ","  '人員代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC20) & "", False) & ","  '人員名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item("C21") & "", True) & ","  '採購編號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC22) & "", True) & ","  '國際條碼
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt2.Rows(Appcnt).Item(ColC23) & "", True) & ","  '作業日期
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '作業時間
                ' The last four columns always get three "0" values and one empty value, whatever
                ' the grid holds.
                StrSqlCmd = StrSqlCmd & String.Format("{0},", Fun_Days.SqlInsert("0", True))
                StrSqlCmd = StrSqlCmd & String.Format("{0},", Fun_Days.SqlInsert("0", True))
                StrSqlCmd = StrSqlCmd & String.Format("{0},", Fun_Days.SqlInsert("0", True))
                StrSqlCmd = StrSqlCmd & String.Format("{0})", Fun_Days.SqlInsert("", False))
                StrCC.AppendLine(StrSqlCmd)

                If Fun_App10.Trim(mydt2.Rows(Appcnt).Item(ColC15) & "") <> "" Then
                End If
                auno = auno + 1
                ' Mflag records that at least one detail row was staged, for the empty-document
                ' check further down.
                Mflag = True
            End If
        Next

        ' The batch runs only if some insert was appended, so an empty grid issues no call.
        If StrCC.Length > 0 Then
            Fun_Days.Exec_SqlMSAC(DB, StrCC)
        End If
        StrCC.Clear()
        ' Numbering restarts at 1, so TBB011L sequence numbers are independent of TBB010L's.
        auno = 1
        StrCC.Clear()
        For Appcnt = 0 To mydt3.Rows.Count - 1
            If Fun_App10.Trim(mydt3.Rows(Appcnt).Item(ItemColC01) & "") <> "" Then

                Dim strErrRow As String = ""

                ' A row that fails ChacNegativeNumberQty stops the save with that function's
                ' message. This happens before TBB010L and TBB011L are touched, so the stored
                ' detail rows stay as they were.
                If Not ChackFun.ChacNegativeNumberQty(mydt3.Rows(Appcnt).Item(ItemColC01Name) & "", mydt3.Rows(Appcnt).Item(ItemColC02) & "", mydt3.Rows(Appcnt).Item(ItemColC04) & "", strErrRow) Then
                    Err.Description = strErrRow
                    Err.Raise(1)
                End If

                ' The values follow the column order of LangTBHand for TBB011L.
                StrSqlCmd = " insert into " & MLogin.Ft_TableTemp("TBB011LTemp") & " (" & MBastIn.LangTBHand("TBB011L") & ") values ("
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(TxtA01.Text, False) & ","  '單號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("A", False) & ","  '型態 'A'
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(auno, True) & ","  '序號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC01) & "", False) & ","  '項次
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC02), True) & ","  '代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC03), True) & ","  '名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC04), True) & ","  '單位
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC05), False) & ","  '說明
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC06), True) & ","  '特色
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC07) & "", False) & ","  '數量
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC08), False) & ","  '報價
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC10) & "", False) & ","  '成本
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC11) & "", False) & ","  '比較電腦代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC12) & "", False) & ","  '比較電腦名稱
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC13) & "", False) & ","  '製表號棧
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item("C14") & "", True) & ","
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item("C15") & "", True) & ","
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColC16) & "", True) & ","  '群組號碼
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColFlag) & "", False) & ","  '建置方式
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColDisType) & "", False) & ","  '折扣種類
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColDisCode) & "", False) & ","  '折扣代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert(mydt3.Rows(Appcnt).Item(ItemColDisDelID) & "", False) & ","  '競爭者代號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '價差
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("", False) & ","  '備註
                ' These trailing numeric columns are always written as 0.
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ","  '表關聯單別
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ","  '表關聯單號
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ","  '表關聯項次
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ","
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ","  '新成本
                StrSqlCmd = StrSqlCmd & Fun_Days.SqlInsert("0", True) & ")"  '新利潤
                StrCC.AppendLine(StrSqlCmd)


                If Fun_App10.Trim(mydt3.Rows(Appcnt).Item(ItemColC10) & "") <> "" Then
                End If
                auno = auno + 1
                Mflag = True
            End If
        Next
        ' Same guard as above: with no item rows, nothing is executed.
        If StrCC.Length > 0 Then
            Fun_Days.Exec_SqlMSAC(DB, StrCC)
        End If
        StrCC.Clear()
        '--檢查
        If Mflag = False AndAlso (CDbl(TxtC25.Text) = 0 And CDbl(TxtC26.Text) = 0) Then
            ' This raises only when no row was staged in either grid and both TxtC25 and TxtC26
            ' equal zero. For example, empty grids with TxtC25 "0" and TxtC26 "5" still pass. CDbl
            ' raises its own error if either box does not hold a number.
            Err.Description = Fun_frmAuto.fw("錯誤!!無任何明細資料，無法存檔!!")
            Err.Raise(1)
        End If
        ' Quotes are doubled because the key is concatenated into SQL literals, so O'Neil becomes
        ' O''Neil.
        Dim SqlA01 As String = Replace(TxtA01.Text, "'", "''")
        Dim SqlA02 As String = Replace(ComboA02.SelectedValue & "", "'", "''")
        '--先刪除入庫單
        StrCC.Clear()
        ' Delete must come before the inserts in this batch. Reversed, it would remove the rows
        ' just copied in.
        StrSqlCmd = " Delete From TBB010L Where A01='" & SqlA01 & "' and A02='" & SqlA02 & "'" '入庫單身
        StrCC.AppendLine(StrSqlCmd)
        StrSqlCmd = " Delete From TBB011L Where A01='" & SqlA01 & "' and A02='" & SqlA02 & "'"
        StrCC.AppendLine(StrSqlCmd)
        ' INSERT…SELECT uses the same LangTBHand column list as the temp inserts, so the staged
        ' columns map one to one.
        StrSqlCmd = " Insert Into TBB010L select " & MBastIn.LangTBHand("TBB010L") & " from " & MLogin.Ft_TableTemp("TBB010LTemp")
        StrCC.AppendLine(StrSqlCmd)
        StrSqlCmd = " Insert Into TBB011L select " & MBastIn.LangTBHand("TBB011L") & " from " & MLogin.Ft_TableTemp("TBB011LTemp")
        StrCC.AppendLine(StrSqlCmd)

        If StrCC.Length > 0 Then
            Fun_Days.Exec_SqlMSAC(DB, StrCC)
        End If
        StrCC.Clear()
        '----------------------
        'Update Sum Qty/Amt not Bonus
        If Fun_Days.PubDBType = "MSSQL" Then
            ' On MSSQL the sums are subqueries over the temp tables, and isnull turns an empty
            ' table's sum into 0. C10 gets the TBB011L C04 total, C11 the TBB010L C03 total, and
            ' C15 adds C35 and C36 to both totals.
            StrSqlCmd = " Update TBB009L set "
            StrSqlCmd = StrSqlCmd & " C10=(select isnull(Sum(C04),0) from " & MLogin.Ft_TableTemp("TBB011LTemp") & "),"
            StrSqlCmd = StrSqlCmd & " C11=(select isnull(Sum(C03),0) from " & MLogin.Ft_TableTemp("TBB010LTemp") & "),"
            StrSqlCmd = StrSqlCmd & " C14=0,"
            StrSqlCmd = StrSqlCmd & " C30=0,"
            StrSqlCmd = StrSqlCmd & " C15=C35+C36+(select isnull(Sum(C04),0) from " & MLogin.Ft_TableTemp("TBB011LTemp") & ") + " & "(select isnull(Sum(C03),0) from " & MLogin.Ft_TableTemp("TBB010LTemp") & ")"
            StrSqlCmd = StrSqlCmd & " where A01='" & SqlA01 & "'"
            StrSqlCmd = StrSqlCmd & " and A02='" & SqlA02 & "'"
            DB.objCmd.CommandText = StrSqlCmd
            DB.objCmd.ExecuteNonQuery()
        Else
            ' For other database types, each sum is fetched first through Fun_GetData on
            ' Fun_Days.AdoConn1 and then written as a literal.
            StrSqlCmd = "select " & MLogin.Ft_IIF_ISnull_Sum("C04") & " from " & MLogin.Ft_TableTemp("TBB011LTemp")
            colele1 = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, StrSqlCmd)
            StrSqlCmd = "select " & MLogin.Ft_IIF_ISnull_Sum("C03") & " from " & MLogin.Ft_TableTemp("TBB010LTemp")
            colele2 = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, StrSqlCmd)

            StrSqlCmd = " Update TBB009L set "
            StrSqlCmd = StrSqlCmd & " C10=" & colele1 & ","
            StrSqlCmd = StrSqlCmd & " C11=" & colele2 & ","
            ' colele3 and colele4 are never assigned after their declaration, so C14 and C30
            ' become 0, as in the MSSQL branch.
            StrSqlCmd = StrSqlCmd & " C14=" & colele3 & ","
            ' In VB, + binds tighter than &, so the sum is taken before concatenation. With
            ' colele1 = 100 and colele2 = 50, this writes C15=150.
            StrSqlCmd = StrSqlCmd & " C15=" & colele1 + colele2 & ","
            StrSqlCmd = StrSqlCmd & " C30=" & colele4
            StrSqlCmd = StrSqlCmd & " where A01='" & SqlA01 & "'"
            StrSqlCmd = StrSqlCmd & " and A02='" & SqlA02 & "'"
            DB.objCmd.CommandText = StrSqlCmd
            DB.objCmd.ExecuteNonQuery()

            ' This second update brings C15 to the MSSQL formula by adding C35 and C36. In the
            ' example above, with C35 = 10 and C36 = 5, C15 becomes 165.
            StrSqlCmd = " Update TBB009L set C15=(C11+C10+C35+C36)"
            StrSqlCmd = StrSqlCmd & " where A01='" & SqlA01 & "'"
            StrSqlCmd = StrSqlCmd & " and A02='" & SqlA02 & "'"
            DB.objCmd.CommandText = StrSqlCmd
            DB.objCmd.ExecuteNonQuery()

        End If
        '----------------------
        StrCC.Clear()
        ' The temp tables are dropped only after both total branches have read from them.
        StrSqlCmd = " Drop Table " & MLogin.Ft_TableTemp("TBB010LTemp")
        StrCC.AppendLine(StrSqlCmd)
        StrSqlCmd = " Drop Table " & MLogin.Ft_TableTemp("TBB011LTemp")
        StrCC.AppendLine(StrSqlCmd)
        Fun_Days.Exec_SqlMSAC(DB, StrCC)

        ' An empty string signals success to the caller.
        DtillUpdate = ""
    End Function
#End Region
End Class
