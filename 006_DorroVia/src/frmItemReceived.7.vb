' Saves the detail lines of a goods-received document and then refreshes the document header and
' the related price tables. DtillUpdate reads the grid rows from mydt2 and the header values from
' TxtA01, ComboA02, ComboC18 and TxtC01, and validates each kept row. It collects SQL statements
' in one StringBuilder and executes them in two passes. Stock posting through fun_whstock and
' fun_whstock_GS runs between the two passes, so the header totals are computed from rows that
' have already been written. Every failure ends in the Catch block, which passes the message back
' through referrMessage and returns False.
Imports System.Text
Imports EZTSlogic

Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when both passes have run. Each validation failure sets Err.Description
    ''' and calls Err.Raise, so the caller only ever sees a Boolean plus the text in referrMessage.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB, ByRef referrMessage As String) As Boolean
        Dim sb As StringBuilder = New StringBuilder
        Dim cmdA As String, cmdC As String, cmdP As String
        Dim errP As Integer
        Dim dt6 As DataTable = New DataTable
        Dim Sql As String

        Dim SumC01 As Double = 0
        Dim Sql00 As String, msg00 As String, ckbox As String = ""
        Dim ckt1 As Boolean = False
        Dim Stemp As String = ""

        Try
            ' errP is also the line number written into A03 of both inserts. It starts at 1 and
            ' advances only for kept rows, so three kept rows get 1, 2 and 3 even when a
            ' zero-quantity row sits between them.
            errP = 1
            sb.Length = 0
            Sql = " Delete from TBB015 where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sb.AppendLine(Sql)

            Sql = " Delete from TBB015GS where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sb.AppendLine(Sql)
            ' The condition 1=0 is never true, so the temporary table gets TBB015's columns but no
            ' rows. It holds the kept lines so they can be checked against TBA011 once the first
            ' pass has run.
            Sql = " select * into " & Ft_TableTemp("TBB015Temp") & " from TBB015 where 1=0 "
            sb.AppendLine(Sql)

            ' This runs before any grid row is read, and it reports its failure text through
            ' ckbox.
            If gb1Average(ckbox) = False Then
                Err.Description = ckbox
                Err.Raise(1)
            End If

            cmdP = ""

            For IntI = 0 To mydt2.Rows.Count - 1
                ' A row is kept only when C04 is numeric and nonzero and C01 is not blank. A
                ' non-numeric C04 skips the row silently, just as zero does.
                If IsNumeric_X(mydt2.Rows.Item(IntI).Item(ColC04)) Then
                    If CDBL_X(mydt2.Rows.Item(IntI).Item(ColC04)) = 0 Then Continue For
                    If Trim(mydt2.Rows.Item(IntI).Item(ColC01) & "") = "" Then Continue For

                    ' Collects the item codes as a comma-separated list for fun_chackItemNotGRItem
                    ' after the loop.
                    Stemp &= SqlInsert(mydt2.Rows.Item(IntI).Item(ColC01)) & ","

                    cmdA = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13"
                    cmdP = " insert into " & Ft_TableTemp("TBB015Temp") & " (" & cmdA & ") values ("
                    cmdP = cmdP & SqlInsert(TxtA01.Text) & ","
                    cmdP = cmdP & SqlInsert(ComboA02.SelectedValue) & ","
                    cmdP = cmdP & SqlInsert(errP, True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC01) & "") & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC02) & "") & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC03), True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC04), True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC05), True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC06), True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC07), True) & ","
                    cmdP = cmdP & String.Format("{0},", SqlInsert(mydt2.Rows.Item(IntI).Item(ColC08) & ""))
                    cmdP = cmdP & String.Format("{0},", SqlInsert(mydt2.Rows.Item(IntI).Item(ColC09) & ""))
                    cmdP = cmdP & String.Format("{0},", SqlInsert(mydt2.Rows.Item(IntI).Item(ColC10) & "", True))
                    cmdP = cmdP & String.Format("{0},", SqlInsert(mydt2.Rows.Item(IntI).Item("op1") & "", True))
                    cmdP = cmdP & String.Format("{0},", SqlInsert(mydt2.Rows.Item(IntI).Item(ColC12) & "", True))
                    cmdP = cmdP & String.Format("{0})", SqlInsert(mydt2.Rows.Item(IntI).Item(ColFlag)))
                    sb.AppendLine(cmdP)

                    ' This is called per row, right away, with the warehouse from ComboC18 and the
                    ' row's ColLoca, before any statement in sb has run.
                    If pri_Auto_Item_Up_儲位(ComboC18.SelectedValue & "", mydt2.Rows.Item(IntI).Item(ColC01) & "", mydt2.Rows.Item(IntI).Item(ColLoca) & "", ckbox) = False Then
                        Err.Description = ckbox
                        Err.Raise(1)
                    End If

                    '20220613
                    If Trim(mydt2.Rows.Item(IntI).Item(Col有效日)) <> "" Then
                        ' Only a value that parses as a date is rewritten as yyyy/MM/dd. Other
                        ' nonblank text is left as typed for ChackDay to judge.
                        If IsDate(mydt2.Rows.Item(IntI).Item(Col有效日)) Then
                            '有輸入有效日 
                            mydt2.Rows.Item(IntI).Item(Col有效日) = FormatDay(mydt2.Rows.Item(IntI).Item(Col有效日), "yyyy/MM/dd")
                        End If
                    End If

                    '***庫存商品批號控制***304F
                    Sql00 = ChackFun.ChackDay(mydt2.Rows.Item(IntI).Item(Col有效日) & "", pub_有效日, False)
                    ' An empty message from ChackDay means the date was accepted.
                    If Sql00.Trim <> "" Then
                        Err.Description = Sql00
                        Err.Raise(1)
                    End If

                    Sql00 = ChackFun.chack_全型(mydt2.Rows.Item(IntI).Item(Col批號) & "", "批號")
                    If Sql00.Trim <> "" Then
                        Err.Description = Sql00
                        Err.Raise(1)
                    End If

                    cmdA = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                    cmdP = " insert into TBB015GS  (" & cmdA & ") values ("
                    cmdP = cmdP & SqlInsert(TxtA01.Text) & ","
                    cmdP = cmdP & SqlInsert(ComboA02.SelectedValue) & ","
                    cmdP = cmdP & SqlInsert(errP, True) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC01) & "") & ","
                    cmdP = cmdP & SqlInsert(ComboC18.SelectedValue & "") & ","

                    ' The batch value is trimmed and upper-cased before it is stored.
                    cmdP = cmdP & SqlInsert(Trim(mydt2.Rows.Item(IntI).Item(Col批號)).ToString.ToUpper) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(Col有效日)) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(Col_GS3)) & ","
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(Col_GS4)) & ","

                    ' The quantity goes to C07, C08 gets 0, and C09 to C11 get empty strings.
                    cmdP = cmdP & SqlInsert(mydt2.Rows.Item(IntI).Item(ColC04), True) & ","
                    cmdP = cmdP & String.Format("{0},", SqlInsert("0", True))

                    cmdP = cmdP & String.Format("{0},", SqlInsert(""))
                    cmdP = cmdP & String.Format("{0},", SqlInsert(""))

                    cmdP = cmdP & String.Format("{0})", SqlInsert(""))
                    sb.AppendLine(cmdP)
                    errP = errP + 1
                    ckt1 = True
                End If
            Next
            If Stemp.Trim <> "" Then
                ' Drops the trailing comma, so two items give a list with exactly one comma.
                Stemp = Stemp.Substring(0, Stemp.Length - 1)
                msg00 = fun_chackItemNotGRItem(DB, Stemp)
                If msg00.Trim <> "" Then
                    Err.Description = msg00
                    Err.Raise(1)
                End If
            End If

            If pri_費用檔異動(DB, ckbox) = False Then
                Err.Description = ckbox
                Err.Raise(1)
            End If
            ' If no row passed the filters, nothing in sb has run yet, so the deletes at the top
            ' are never executed either.
            If ckt1 = False Then
                Err.Description = "錯誤!!無任何明細資料，或進貨數量都為 0，無法存檔!!"
                Err.Raise(1)
            Else
                ' The first pass runs the deletes, creates the temporary table and runs every
                ' insert.
                Exec_SqlMSAC(DB, sb, False, Nothing, Nothing)

                ' The left join finds kept lines whose C01 has no TBA011 record. The text returned
                ' by Fun_GetData is shown in front of the error message.
                Sql = "Select a.C01 from " & Ft_TableTemp("TBB015Temp") & " a left join TBA011 b on a.C01=b.A01"
                Sql = Sql & " where b.A01 is null"
                msg00 = Fun_GetData(DB, Sql, False).Trim
                If msg00.Trim <> "" Then
                    Err.Description = msg00 & ",商品資料不存在."
                    Err.Raise(1)
                End If

                '更新庫存檔入庫量
                'TBB015UPDATE庫存異動檔
                If fun_whstock(AdoConn1, "TBB015U", "TBB015", True, 1, TxtA01.Text, ComboA02.SelectedValue, ckbox) = False Then
                    Err.Description = ckbox
                    Err.Raise(1)
                End If

                ' Both stock routines use AdoConn1 after the first pass, so they read the rows
                ' just inserted. Each one reports failure text through ckbox.
                If fun_whstock_GS(AdoConn1, "TBB015GS", "TBB015GS", TxtC01.Text, 1, TxtA01.Text, ckbox) = False Then
                    Err.Description = ckbox
                    Err.Raise(1)
                End If

                Sql = "select " & Ft_IIF_ISnull_Sum("C07") & " from TBB015 where A01={0} and A02={1}"
                Sql = String.Format(Sql, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                ' CDbl converts the summed C07. A non-numeric return raises an error, which ends
                ' in the Catch block.
                SumC01 = CDbl(Fun_GetData(AdoConn1, Sql, False))

                Dim D13 = New Decimal(SumC01)
                Dim D18 = New Decimal
                ' With PuC768 "A" the total is rounded. For example, if SumC01 is 1234.56 and
                ' RoundS gives 1235, then D18 is 0.44, C04 gets 1235 and C25 gets 0.44. Otherwise
                ' D18 stays 0.
                If PuC768 = "A" Then
                    D13 = New Decimal(SumC01)
                    Dim DRO13 = New Decimal(RoundS(SumC01, 0))
                    D18 = Decimal.Subtract(DRO13, D13)
                    SumC01 = DRO13
                End If

                Sql = " select sum(C02) from TBB014Dep "
                Sql = Sql & " where A01={0} "
                Sql = String.Format(Sql, SqlInsert(TxtA01.Text))
                ' AmountD is the sum of C02 over this document's TBB014Dep rows and is stored in
                ' C24.
                Dim AmountD As Decimal = CDBL_X(Fun_GetData(AdoConn1, Sql, False))

                sb.Length = 0
                Sql = " Update TBB014 set C04=" & SumC01
                Sql = Sql & ",C24=" & AmountD.ToString
                Sql = Sql & ",C25=" & D18
                ' C16 adds the three header columns to the line total and subtracts AmountD. With
                ' SumC01 1235 and AmountD 200, that is C12+C13+C14+1035.
                Sql = Sql & ",C16= C12+C13+C14+ " & SumC01 & "-" & AmountD
                Sql = Sql & " where A01={0} and A02={1}"
                Sql = String.Format(Sql, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                sb.AppendLine(Sql)

                '回寫採購量到商品資料檔
                cmdC = "b.A01={0} and b.A02={1} and a.C05 <> b.C05 and b.C05 <> 0"
                cmdC = String.Format(cmdC, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                ' For each item whose TBB015 price differs from TBA011 and is nonzero, the old C05
                ' is first kept in C10 and then replaced.
                Sql = Ft_Update_Join("TBA011", "TBB015", "a.C10=a.C05,a.C05=b.C05", "a.A01=b.C01", cmdC)
                sb.AppendLine(Sql)

                '進貨折扣要回寫通路商品10000
                cmdC = "b.A01={0} and b.A02={1} and a.C34=0"
                cmdC = String.Format(cmdC, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                ' C34 is filled only for items where it is still 0, so an existing value is never
                ' overwritten.
                Sql = Ft_Update_Join("TBA011", "TBB015", "a.C34=b.C05", "a.A01=b.C01", cmdC)
                sb.AppendLine(Sql)

                '20171218新增
                '若進貨時有輸入新的進價,則要回寫進價將單
                Sql = " insert into TBA006Item"
                Sql = Sql & " select a.* from "
                ' Adds vendor-item rows that do not exist yet, keyed by the header's C02 and the
                ' item. When an item appears on several lines, max(C05) picks one price.
                Sql = Sql & " (select a.C02 as A01,b.C01 as A02,max(b.C05) as C01 from TBB014 a left join TBB015 b on a.A01=b.A01 and a.A02=b.A02 "
                Sql = Sql & " where a.C02<>'' and a.A01={0} and a.A02={1} Group by a.C02,b.C01 )  a left join TBA006Item b on a.A01=b.A01 and a.A02=b.A02"
                Sql = Sql & " where b.A01 is null"
                Sql = String.Format(Sql, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                sb.AppendLine(Sql)

                cmdC = "b.A01={0} and b.A02={1} and rtrim(a.A01) <> ''"
                cmdC = String.Format(cmdC, SqlInsert(TxtA01.Text), SqlInsert(ComboA02.SelectedValue))
                ' Existing vendor-item rows, including those just inserted, then take the line
                ' price, joined through the header's C02. Rows with a blank vendor key are
                ' excluded.
                Sql = Ft_Update_Join_Join("TBA006Item", "TBB015", "TBB014", "a.C01=b.C05", "a.A02 =b.C01", "a.A01=c.C02 and b.A01 = c.A01", cmdC)
                sb.AppendLine(Sql)

                ' The temporary table is dropped only in the second pass, after every statement
                ' that reads it.
                Sql = " Drop Table " & Ft_TableTemp("TBB015Temp")
                sb.AppendLine(Sql)
                Exec_SqlMSAC(DB, sb, False, Nothing, Nothing)
            End If
            dt6.Dispose()
            Return True
        Catch ex As Exception
            ' Whichever error ended the Try block supplies the text returned to the caller.
            referrMessage = Err.Description
            Return False
        End Try
    End Function

End Class
