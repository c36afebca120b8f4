' Saves the detail lines of a receiving document and its deposit links. DtillUpdate_進貨單 first has
' gb1Average_進貨單 spread the master's C12 and C14 amounts over the detail rows as each row's C12.
' It then stages the rows in a temporary table, validates them, and updates the master totals and
' item prices in TBA011 and TBA006Item. pri_進貨單_訂金處理 replaces the TBB014Dep deposit rows and flags
' the matching TBB022 rows in C24. The deposit total written to TBB014.C24 is summed from
' TBB014Dep at save time, so it reflects whatever deposit rows exist when DtillUpdate_進貨單 runs;
' both functions return False and hand Err.Description back by reference on failure.
Imports MessagingToolkit.Barcode
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports System.Text
Imports Shopee
Imports System.Math

Partial Module Fun_Appdef



    ''' <summary>
    ''' Returns True only when both SQL batches run; any raised error ends the method with False and
    ''' the message in referrMessage. mydt2 is changed in place, because its C12 column is
    ''' recomputed before saving.
    ''' </summary>
    Private Function DtillUpdate_進貨單(ByRef DB As EZTSlogic.ClassDB, str單號 As String,
                    ByVal bydt_Master As DataTable,
                    ByRef mydt2 As DataTable, ByRef referrMessage As String) As Boolean
        Dim ColA35 As classItemReceived = New classItemReceived
        Dim sb As New Text.StringBuilder

        Dim strSQL, YY As String
        Dim iRowIndex As Integer
        Dim iseq As Integer = 1
        Dim dt As New DataTable
        Dim dblC07t As Double = 0
        Dim str請購單號列表 As String = ""
        Dim strTmp As String
        Dim ISDetailDataCorrect As Boolean = False
        Dim _errMesg As String = ""

        Dim mydmC705 As Decimal

        Dim mystrA01 As String = str單號
        ' Master row 0 supplies the two amounts to allocate (C12, C14) and the C30 flag that turns
        ' allocation on.
        Dim TxtC12_進貨主檔 As String = Trim(bydt_Master.Rows(0)("C12"))
        Dim txtC14_進貨主檔 As String = Trim(bydt_Master.Rows(0)("C14"))
        Dim txtC30_進貨主檔 As String = Trim(bydt_Master.Rows(0)("C30"))    '是否計算平均成本

        Try
            '進貨明細檔
            '刪除原TBB015資料主鍵(A01+A02+A03)  
            '進貨檔(TBB014)
            sb.Length = 0
            ' The first batch removes the document's existing detail rows and creates an empty
            ' temp table with TBB015's columns (where 1=0 copies the structure but no rows).
            ' Nothing runs until Exec_SqlMSAC is called after the loop.
            strSQL = " Delete from TBB015 where A01=" & SqlInsert(mystrA01, False) & " and A02='A'"
            sb.AppendLine(strSQL)
            strSQL = " select * into " + MLogin.Ft_TableTemp("TBB015Temp") + " from TBB015 where 1=0 "
            sb.AppendLine(strSQL)

            ' Allocation must happen before the insert loop, because each row's allocated C12 is
            ' written into the temp table.
            gb1Average_進貨單(mydt2, TxtC12_進貨主檔, txtC14_進貨主檔, txtC30_進貨主檔)

            '進貨明細檔--新增
            YY = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13"
            For iRowIndex = 0 To mydt2.Rows.Count - 1

                ' Only rows with a numeric nonzero quantity in C04 and a nonblank item code in C01
                ' are saved; gb1Average_進貨單 uses the same test to pick the rows it allocates over.
                ' The sequence A03 counts only saved rows, so skipped rows leave no gaps.
                If IsNumeric(mydt2.Rows(iRowIndex)(ColA35.ColC04)) AndAlso
                    CDbl(mydt2.Rows(iRowIndex)(ColA35.ColC04)) <> 0 AndAlso
                    Trim(mydt2.Rows(iRowIndex)(ColA35.ColC01) & "") <> "" Then  '進貨數量

                    ' Builds a quoted, comma-separated list of the saved C01 values for
                    ' fun_chackItemNotGRItem; the trailing comma is cut off before use.
                    str請購單號列表 = str請購單號列表 & SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC01), False) & ","

                    strSQL = " insert into " + MLogin.Ft_TableTemp("TBB015Temp") + " (" + YY + ") values ("
                    strSQL &= SqlInsert(str單號, False) & ","
                    strSQL &= SqlInsert("A", False) & ","
                    strSQL &= SqlInsert(iseq, True) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC01) & "", False) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC02) & "", False) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC03), True) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC04), True) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC05), True) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC06), True) & ","
                    strSQL &= SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC07), True) & ","
                    strSQL = strSQL + string.Format("{0},", SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC08) & "", False))
                    strSQL = strSQL + string.Format("{0},", SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC09) & "", False))
                    strSQL = strSQL + string.Format("{0},", SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC10) & "", True))
                    ' Column C11 takes the row's op1 value and C13 takes the flag column, so the
                    ' value list follows YY, not the row's column names.
                    strSQL = strSQL + string.Format("{0},", SqlInsert(mydt2.Rows(iRowIndex)("op1") & "", True))
                    strSQL = strSQL + string.Format("{0},", SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColC12) & "", True))
                    strSQL = strSQL + string.Format("{0})", SqlInsert(mydt2.Rows(iRowIndex)(ColA35.ColFlag), False))

                    sb.AppendLine(strSQL)

                    iseq = iseq + 1
                    ISDetailDataCorrect = True
                End If
            Next


            '檢查 過時請購單號列表 進貨單 未搬入資料...
            If str請購單號列表.Trim <> "" Then
                str請購單號列表 = str請購單號列表.Substring(0, str請購單號列表.Length - 1)
                strTmp = fun_chackItemNotGRItem(DB, str請購單號列表)
                If strTmp.Trim <> "" Then
                    Err.Description = strTmp
                    Err.Raise(1)
                End If
            End If


            ' A document with no qualifying rows is rejected before any SQL is executed.
            If ISDetailDataCorrect = False Then
                Err.Description = "錯誤!!無任何明細資料，或進貨數量都為 0，無法存檔!!"
                Err.Raise(1)
            End If


            Dim SingleTmpTable As DataTable = Nothing
            Dim Label_RecordMsgClassDB As Label = Nothing
            Exec_SqlMSAC(DB, sb, False, SingleTmpTable, Label_RecordMsgClassDB)



            ' Runs after the first batch so the temp table is filled; any item code with no TBA011
            ' record is returned and stops the save.
            strSQL = "Select a.C01 from " + MLogin.Ft_TableTemp("TBB015Temp") + " a left join TBA011 b on a.C01=b.A01"
            strSQL = strSQL + " where b.A01 is null"
            strTmp = Fun_GetData(DB, strSQL, False).Trim
            If strTmp.Trim <> "" Then
                Err.Description = strTmp + ",商品資料不存在."
                Err.Raise(1)
            End If


            ' A False result from fun_whstock carries its reason in _errMesg, which becomes the
            ' error text.
            If fun_whstock(AdoConn1, "TBB015U", "TBB015", True, 1, str單號, "A", _errMesg) = False Then
                Err.Description = _errMesg
                Err.Raise(1)
            End If


            ' Sums the cost column C07 of the document's saved detail rows; this total becomes
            ' TBB014.C04.
            strSQL = "select " & Ft_IIF_ISnull_Sum("C07") & " from TBB015 where A01={0} and A02={1}"
            strSQL = String.Format(strSQL, SqlInsert(str單號, False), SqlInsert("A", False))
            dblC07t = Fun_GetData(AdoConn1, strSQL, False)


            Dim mydmC707 As Decimal = New Decimal(dblC07t)
            Dim mydmC708 As Decimal = New Decimal(0)
            ' When PuC768 is "A", the total is rounded to whole units and the rounding difference
            ' goes to C25. For example, if RoundS turns 1234.6 into 1235, then C25 is 0.4 and C04
            ' is 1235. Otherwise C25 stays 0.
            If PuC768 = "A" Then
                mydmC707 = New Decimal(dblC07t)
                Dim mydmC707_四捨五入 As Decimal = New Decimal(RoundS(dblC07t, 0))
                mydmC708 = mydmC707_四捨五入 - mydmC707
                dblC07t = mydmC707_四捨五入

            End If

            strSQL = " select sum(C02) from TBB014Dep "
            strSQL = strSQL + " where A01={0} "
            strSQL = String.Format(strSQL, SqlInsert(str單號, False))
            ' Sums the deposit amounts C02 that pri_進貨單_訂金處理 linked to this document; the result
            ' is written to TBB014.C24.
            mydmC705 = New Decimal(CDBL_X(Fun_GetData(AdoConn1, strSQL, False)))

            sb.Length = 0
            '主鍵(A01+A02)

            strSQL = " Update TBB014 set C04=" + CStr(dblC07t)
            strSQL = strSQL + ",C24=" & mydmC705.ToString
            strSQL = strSQL + ",C25=" & CStr(mydmC708)
            ' C16 is C12 + C13 + C14 plus the detail total minus deposits, e.g. 100 + 0 + 50 +
            ' 1000 − 200 = 950.
            strSQL = strSQL + ",C16= C12+C13+C14+ " + CStr(dblC07t) + "-" & CStr(mydmC705)
            strSQL = strSQL + " where A01={0} and A02={1}"
            strSQL = String.Format(strSQL, SqlInsert(str單號, False), SqlInsert("A", False))
            sb.AppendLine(strSQL)


            strTmp = "b.A01={0} and b.A02={1} and a.C05 <> b.C05 and b.C05 <> 0"
            strTmp = String.Format(strTmp, SqlInsert(str單號, False), SqlInsert("A", False))

            ' For items whose received price C05 is nonzero and differs from the item master, the
            ' item's current C05 is kept in C10 while C05 takes the new price.
            strSQL = Ft_Update_Join("TBA011", "TBB015", "a.C10=a.C05,a.C05=b.C05", "a.A01=b.C01", strTmp)
            sb.AppendLine(strSQL)

            '若C34=0則令其=C05
            strTmp = "b.A01={0} and b.A02={1} and a.C34=0"
            strTmp = String.Format(strTmp, SqlInsert(str單號, False), SqlInsert("A", False))

            ' Item masters whose C34 is still 0 take the received price as C34.
            strSQL = Ft_Update_Join("TBA011", "TBB015", "a.C34=b.C05", "a.A01=b.C01", strTmp)
            sb.AppendLine(strSQL)


            strSQL = " insert into TBA006Item"
            strSQL = strSQL + " select a.* from "
            ' Adds a TBA006Item row keyed by the master's C02 and each item code, carrying the
            ' highest received price. Pairs already present are skipped, and a blank master C02
            ' adds nothing.
            strSQL = strSQL + " (select a.C02 as A01,b.C01 as A02,max(b.C05) as C01 from TBB014 a left join TBB015 b on a.A01=b.A01 and a.A02=b.A02 "
            strSQL = strSQL + " where a.C02<>'' and a.A01={0} and a.A02={1} Group by a.C02,b.C01 )  a left join TBA006Item b on a.A01=b.A01 and a.A02=b.A02"
            strSQL = strSQL + " where b.A01 is null"
            strSQL = String.Format(strSQL, SqlInsert(str單號, False), SqlInsert("A", False))
            sb.AppendLine(strSQL)

            strTmp = "b.A01={0} and b.A02={1} and rtrim(a.A01) <> ''"
            strTmp = String.Format(strTmp, SqlInsert(str單號, False), SqlInsert("A", False))

            ' Every matching pair for this document then gets C01 set to the received price,
            ' joining the detail row to the item row through the master's C02.
            strSQL = Ft_Update_Join_Join("TBA006Item", "TBB015", "TBB014", "a.C01=b.C05", "a.A02 =b.C01",
                                "a.A01=c.C02 and b.A01 = c.A01", strTmp)
            sb.AppendLine(strSQL)

            ' The temp table is dropped as the last statement of the second batch.
            strSQL = " Drop Table " + MLogin.Ft_TableTemp("TBB015Temp")
            sb.AppendLine(strSQL)


            SingleTmpTable = Nothing
            Label_RecordMsgClassDB = Nothing
            Exec_SqlMSAC(DB, sb, False, SingleTmpTable, Label_RecordMsgClassDB)

            dt.Dispose()

            DtillUpdate_進貨單 = True
        Catch ex As Exception

            ' Err.Description holds the text set before each Err.Raise, so the caller receives the
            ' specific reason.
            referrMessage = Err.Description
            DtillUpdate_進貨單 = False
        End Try
    End Function
    '計算各品項 拆項成本算好..含成本差異項...
    Private Sub gb1Average_進貨單(ByRef mydt2 As DataTable,
                                TxtC12_進貨主檔 As String,
                            txtC14_進貨主檔 As String,
                            txtC30_進貨主檔 As String)
        ' T1 is the amount spread across rows. Every row's C12 is rewritten, even when the flag is
        ' off.
        Dim Col As classItemReceived = New classItemReceived
        Dim T1 As Decimal = DEC_X(TxtC12_進貨主檔) + DEC_X(txtC14_進貨主檔)   '運費+稅金
        Dim mydmC707t As Decimal = New Decimal(0)
        Dim mydmC704t As Decimal = New Decimal(0)
        Dim mydmC708t As Decimal = New Decimal(0)
        Dim LastIndex As Integer = -1

        ' With C30 other than "Y", every row's C12 is cleared to 0 and nothing is allocated.
        If txtC30_進貨主檔 <> "Y" Then
            '是否計算平均成本不為"Y"時
            For iRowIndex As Integer = 0 To mydt2.Rows.Count - 1
                mydt2.Rows(iRowIndex)(Col.ColC12) = "0"
            Next
            Exit Sub
        End If

        '是否計算平均成本="Y"時
        For iRowIndex As Integer = 0 To mydt2.Rows.Count - 1
            mydt2.Rows(iRowIndex)(Col.ColC12) = "0"
        Next

        ' Totals of cost C07 and quantity C04 over the qualifying rows; they serve as the
        ' denominators of the weights.
        For iRowIndex As Integer = 0 To mydt2.Rows.Count - 1
            If IsNumeric(mydt2.Rows(iRowIndex)(Col.ColC04) & "") = True AndAlso
                         CDBL_X(mydt2.Rows(iRowIndex)(Col.ColC04)) <> 0 AndAlso
                         Trim(mydt2.Rows(iRowIndex)(Col.ColC01) & "") <> "" Then '進貨數量
                mydmC707t += DEC_X(mydt2.Rows(iRowIndex)(Col.ColC07) & "")  '計算每筆成本合計數     
                mydmC704t += DEC_X(mydt2.Rows(iRowIndex)(Col.ColC04) & "")  '計算每筆數量合計數     
            End If

        Next


        For iRowIndex As Integer = 0 To mydt2.Rows.Count - 1
            If IsNumeric(mydt2.Rows(iRowIndex)(Col.ColC04) & "") = True AndAlso
                CDBL_X(mydt2.Rows(iRowIndex)(Col.ColC04)) <> 0 AndAlso
                Trim(mydt2.Rows(iRowIndex)(Col.ColC01) & "") <> "" Then '進貨數量
                '20121126 避免離除為零情況
                If mydmC707t <> 0 Then
                    If DEC_X(mydt2.Rows(iRowIndex)(Col.ColC07) & "") <> 0 Then
                        mydmC708t += RoundS((T1 / mydmC707t * DEC_X(mydt2.Rows(iRowIndex)(Col.ColC07) & "")), intRound)

                        mydt2.Rows(iRowIndex)(Col.ColC12) = RoundS((T1 / mydmC707t * DEC_X(mydt2.Rows(iRowIndex)(Col.ColC07) & "")), intRound)

                        LastIndex = iRowIndex
                    End If
                    '20121126 避免離除為零情況
                ElseIf mydmC704t <> 0 Then
                    If DEC_X(mydt2.Rows(iRowIndex)(Col.ColC04) & "") <> 0 Then
                        mydmC708t += RoundS((T1 / mydmC704t * DEC_X(mydt2.Rows(iRowIndex)(Col.ColC04) & "")), intRound)

                        mydt2.Rows(iRowIndex)(Col.ColC12) = RoundS((T1 / mydmC704t * DEC_X(mydt2.Rows(iRowIndex)(Col.ColC04) & "")), intRound)

                        LastIndex = iRowIndex
                    End If
                End If
            End If
        Next

        ' The last allocated row absorbs T1 minus the sum of the rounded shares. Example: T1 = 10
        ' over costs 1, 1, 1 with intRound 2 gives 3.33 each, a sum of 9.99, so the third row
        ' becomes 3.34.
        If LastIndex >= 0 Then
            mydt2.Rows(LastIndex)(Col.ColC12) = DEC_X(mydt2.Rows(LastIndex)(Col.ColC12)) + (T1 - mydmC708t)
            '+末筆差額
        End If

        LastIndex = -1
        ' Resets the running sum to 0 for the second pass.
        mydmC708t = Nothing
        ' The second pass floors every row's C12 to a whole number. LastIndex ends at the table's
        ' final row, qualifying or not, and that row takes the remainder. Continuing the example,
        ' 3.33, 3.33 and 3.34 floor to 3, 3 and 3, a sum of 9, so the last row becomes 4 and the
        ' rows again add up to T1.
        For iRowIndex As Integer = 0 To mydt2.Rows.Count - 1
            Dim mytotdec As Decimal = Math.Floor(DEC_X(mydt2.Rows(iRowIndex)(Col.ColC12)))   '取整數
            mydmC708t += mytotdec
            mydt2.Rows(iRowIndex)(Col.ColC12) = mytotdec
            '+差異=成本差異(相加不會等於合計)
            LastIndex = iRowIndex
        Next

        If LastIndex >= 0 Then
            mydt2.Rows(LastIndex)(Col.ColC12) = DEC_X(mydt2.Rows(LastIndex)(Col.ColC12)) + (T1 - mydmC708t)
            '+末筆差額
        End If

    End Sub


    ''' <summary>
    ''' Replaces the document's deposit links: it releases the purchase orders the document held,
    ''' deletes its TBB014Dep rows, then claims and records each row of refdt_mydtTBB014Dep.
    ''' Statements run one at a time on DB.objCmd, so any that ran before a failure have already
    ''' executed.
    ''' </summary>
    Private Function pri_進貨單_訂金處理(ByRef DB As EZTSlogic.ClassDB, ByRef refdt_mydtTBB014Dep As DataTable, by進貨單號 As String, ByRef referrMssage As String) As Boolean
        referrMssage = ""

        Try
            Dim sb As New System.Text.StringBuilder
            Dim mydtTBB014Dep As New DataTable

            sb.Clear()
            sb.AppendLine("select * from TBB014Dep")
            sb.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydtTBB014Dep = DB.GetDataTable(DB, sb.ToString, referrMssage)

            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            ' Releases every TBB022 row this document claimed before by setting C24 back to 0.
            ' Doing this first lets the same purchase order be chosen again without failing the
            ' C24=0 check below.
            For Each row As DataRow In mydtTBB014Dep.Rows
                sb.Clear()
                sb.AppendLine("Update TBB022")
                sb.AppendLine("set C24=0")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(row("C01").ToString, False)))
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            Next

            sb.Clear()
            sb.AppendLine("Delete from TBB014Dep")
            sb.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = sb.ToString
            DB.objCmd.ExecuteNonQuery()


            Dim rec_seq As Integer = 1
            ' Claims each chosen purchase order only if its C24 is still 0. Zero affected rows
            ' means another document already holds the deposit, or no such A01 exists, and the
            ' whole method fails.
            For Each row As DataRow In refdt_mydtTBB014Dep.Rows
                sb.Clear()
                sb.AppendLine("Update TBB022")
                sb.AppendLine("set C24=1")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(row("C01").ToString, False)))
                sb.AppendLine("and C24=0")
                DB.objCmd.CommandText = sb.ToString
                If DB.objCmd.ExecuteNonQuery = 0 Then
                    Err.Description = String.Format("採購單:{0},訂金已被使用." & vbCrLf2 & "請重新選擇.", row("C01").ToString)
                    Err.Raise(1)
                End If


                sb.Clear()
                ' Each link row gets sequence A03 counting from 1, the order number in C01 and the
                ' amount in C02, which DtillUpdate_進貨單 later sums into TBB014.C24. C03, C04 and
                ' C05 are fixed at 0, 0 and empty.
                sb.AppendLine("insert into TBB014Dep(A01,A02,A03,C01,C02,C03,C04,C05) values(")
                sb.AppendLine(String.Format("{0},", SqlInsert(by進貨單號, False)))
                sb.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                sb.AppendLine(String.Format("{0},", SqlInsert(rec_seq, True)))

                sb.AppendLine(String.Format("{0},", SqlInsert(row("C01").ToString, False)))
                sb.AppendLine(String.Format("{0},", SqlInsert(row("C02").ToString, False)))
                sb.AppendLine("0,")  '分類
                sb.AppendLine("0,")  '金額
                sb.AppendLine("'')")

                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
                rec_seq = rec_seq + 1
            Next

        Catch ex As Exception

            referrMssage = Err.Description
            Return False
        End Try


        Return True
    End Function


End Module
