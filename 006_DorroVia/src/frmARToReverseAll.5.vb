' Posts one receipt from the rows ticked (SV = "V") in mydt, mydt4, mydt6 and mydt7, plus the
' amounts entered in mydt3, mydt5 and mydt9. Checks run first, then one transaction does the work.
' Each target table gets a row-less copy as a staging table, the rows are staged into these
' copies, a TBB100 header gets a number from Fun_Days.NumberMY, and that number is stamped into
' every staging row. The staged rows are then copied into the live tables, followed by the batch
' write-off and the voucher. A single StringBuilder, tSQL, collects the statements across all
' these steps, including those added by pri_支出費用 and pri_收入費用. On success the form resets its
' inputs and reloads the grids that match the source table that had rows.
Imports MessagingToolkit.QRCode.Codec
Imports NPOI.HSSF.UserModel
Imports MessagingToolkit.QRCode
Imports BarcodeLib
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports PrintTools


Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' Returns without a message only when all four source tables are empty. The plain And
        ' evaluates all four counts; it does not stop at the first false one.
        If mydt.Rows.Count <= 0 And mydt4.Rows.Count <= 0 And mydt6.Rows.Count <= 0 And mydt7.Rows.Count <= 0 Then
            Return
        End If
        ' tSQL is shared by every step below and is passed to the helper routines, which can add
        ' their own statements to it. tSQLs holds one statement at a time, and some calls also use
        ' it to return an error message.
        Dim tSQL As New System.Text.StringBuilder()
        Dim tSQLs As String
        ' isL1 and isL3 are set by pri_支出費用 and pri_收入費用 and decide whether TBB012 rows are
        ' written. isL2 first records whether any row is ticked, and is later reused to record
        ' whether anything was staged.
        Dim isL1 As Boolean = False
        Dim isL2 As Boolean = False

        Dim isL3 As Boolean = False
        Dim MyCode2 As String = ""
        Dim MyCode3 As String = ""

        Dim MyCode2YM As String = ""
        Dim MyCode3YM As String = ""

        Dim MyMemo32 As String = ""
        Dim MyMemo33 As String = ""

        Dim MyMemo As String = ""
        Dim MyCodeN As String = ""
        Dim MyMoney4 As Decimal = 0
        Dim MyMoney5 As Decimal = 0

        ' Every Err.Raise in this block jumps to the outer Catch, which shows Err through ShowMsg.
        ' Checks that fail before the transaction begins therefore leave MyCodeN empty, and the
        ' success block further down is skipped.
        Try

            Dim strWHID As String = ""

            ' Ends any edit still open in the grids so that values being typed are in the bound
            ' tables before they are read.
            DataGridView2.EndEdit()

            DataGridView8.EndEdit()
            DataGridView9.EndEdit()

            DataGridView3.EndEdit()

            DGV1.EndEdit()
            DGV6.EndEdit()
            DGV7.EndEdit()

            ' Text boxes that are not numeric are reset to "0" on screen. This happens before
            ' CDBL_X and SqlInsert read them for the TBB100 header, so those calls always receive
            ' a number.
            If IsNumeric(TxtC02.Text) = False Then TxtC02.Text = "0"
            If IsNumeric(TxtC04.Text) = False Then TxtC04.Text = "0"
            If IsNumeric(TxtC10.Text) = False Then TxtC10.Text = "0"
            If IsNumeric(TxtC11.Text) = False Then TxtC11.Text = "0"
            If IsNumeric(TxtC12.Text) = False Then TxtC12.Text = "0"
            If IsNumeric(TxtC14.Text) = False Then TxtC14.Text = "0"
            If IsNumeric(TxtC15.Text) = False Then TxtC15.Text = "0"

            ' ChackFun.ChackDay returns a non-empty message when the date in TxtC01 is not
            ' accepted. The message is raised as the error. isCloseDate is reused later as a
            ' scratch message buffer.
            Dim isCloseDate As String = ChackFun.ChackDay(TxtC01.Text, "付款日", True)
            If isCloseDate.Trim <> "" Then
                Err.Description = isCloseDate
                Err.Raise(1)
            End If

            ' SamMoney must return True, meaning the prepared and confirmed receipt totals agree.
            ' m_canP starts at zero and holds whatever SamMoney leaves in it.
            Dim m_canP As Double
            If SamMoney(False, m_canP) = False Then
                Dim p101Msg As String = ""
                ' The extra hint, with m_canP appended, is added only when m_canP is negative and
                ' TxtC02 is zero. For example, m_canP = -500 with TxtC02 = 0 adds a line ending in
                ' -500, while the same m_canP with TxtC02 = 100 adds no hint.
                If m_canP < 0 And CDBL_X(TxtC02.Text) = 0 Then
                    p101Msg = Fun_Days.vbCrLf2 & fw("請增加上方收款單據或在其他支出折抵內輸入") & m_canP.ToString
                Else
                    p101Msg = ""
                End If
                Err.Description = fw("「準備收款」必須與「確定收款」相等。") & p101Msg & Fun_Days.vbCrLf2 &
                                  fw("請操作下方收款區塊:") & Fun_Days.vbCrLf2 &
                                  fw("收款現金、其他支出折抵、銷售退回折抵、匯款金額、收款支票")
                Err.Raise(1)
            End If

            ' Each of the four tables is scanned for a ticked row. The first one found sets isL2
            ' and ends that table's loop, and at least one must exist across the four tables.
            If mydt.Rows.Count > 0 Then
                For i As Integer = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(i)("SV") = "V" Then
                        isL2 = True
                        Exit For
                    End If
                Next
            End If


            If mydt4.Rows.Count > 0 Then
                For i As Integer = 0 To mydt4.Rows.Count - 1
                    If mydt4.Rows(i)("SV") = "V" Then
                        isL2 = True
                        Exit For
                    End If
                Next
            End If


            If mydt6.Rows.Count > 0 Then
                For i As Integer = 0 To mydt6.Rows.Count - 1
                    If mydt6.Rows(i)("SV") = "V" Then
                        isL2 = True
                        Exit For
                    End If
                Next
            End If


            If mydt7.Rows.Count > 0 Then
                For i As Integer = 0 To mydt7.Rows.Count - 1
                    If mydt7.Rows(i)("SV") = "V" Then
                        isL2 = True
                        Exit For
                    End If
                Next
            End If

            If isL2 = False Then
                Err.Description = fw("請選擇可收款的(應收款項)或(進貨退回.退款)(訂金收款)(其他收入)。")
                Err.Raise(1)
            End If

            ' A non-zero amount in TxtC04 needs a bank selected in ComboC05. SelectedValue & ""
            ' turns Nothing into an empty string before the trim, so no selection counts as blank.
            If CDBL_X(TxtC04.Text) <> 0 AndAlso Fun_App10.Trim(ComboC05.SelectedValue & "") = "" Then
                Err.Description = "有【匯款收款】,請選擇銀行。"
                Err.Raise(1)
            End If

            ' A non-zero amount in TxtC11 needs the same ComboC05 selection.
            If CDBL_X(TxtC11.Text) <> 0 AndAlso Fun_App10.Trim(ComboC05.SelectedValue & "") = "" Then
                Err.Description = "有【收款支票】,請選擇銀行。"
                Err.Raise(1)
            End If

            '--------------------
            isL2 = False

            ' The transaction begins on AdoConn1.Cn and is set on AdoConn1.objCmd. The inner Catch
            ' rolls it back when any step up to the Commit raises.
            Try
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                ' Given the checks above, at least one of these tables has rows at this point, so
                ' this branch runs.
                If mydt.Rows.Count > 0 Or mydt4.Rows.Count > 0 Or mydt6.Rows.Count > 0 Or mydt7.Rows.Count > 0 Then

                    '清空TEMP
                    tSQL.Clear()
                    ' Leftover staging tables are dropped first so that the SELECT INTO statements
                    ' below can create them again under the same names.
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB101Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB106Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102UnTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB103Temp_201015")
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " Drop Table " & Ft_TableTemp("TBB013Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB013UnTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_Tb("TBB188Temp_230926")
                    tSQL.AppendLine(tSQLs)
                    Exec_Sql(AdoConn1, tSQL, 0, False, "")


                    tSQL.Clear()
                    ' SELECT INTO with where 1=0 copies only the column layout of each live table,
                    ' with no rows. These statements stay in tSQL and run together with the staged
                    ' inserts, after the loops below.
                    tSQLs = " select * into " & Ft_Tb("TBB101Temp") & " from TBB101 where 1=0"
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " select * into " & Ft_Tb("TBB106Temp") & " from TBB106 where 1=0"
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " select * into " & Ft_Tb("TBB102Temp") & " from TBB102 where 1=0"
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " select * into " & Ft_Tb("TBB102UnTemp") & " from TBB102Un where 1=0"
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " select * into " & Ft_Tb("TBB013Temp") & " from TBB013 where 1=0"
                    tSQL.AppendLine(tSQLs)
                    ' TBB013UnTemp is also copied from TBB013. Both staging tables are later
                    ' inserted into TBB013, each stamped with its own TBB012 number.
                    tSQLs = " select * into " & Ft_Tb("TBB013UnTemp") & " from TBB013 where 1=0"
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " select * into " & Ft_Tb("TBB102DEPTTemp") & " from TBB102DEPT where 1=0"
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " select * into " & Ft_Tb("TBB103Temp_201015") & " from TBB103 where 1=0"
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " select * into " & Ft_Tb("TBB188Temp_230926") & " from TBB188 where 1=0"
                    tSQL.AppendLine(tSQLs)


                    ' Only ticked rows with a numeric InAmt greater than zero are staged. An InAmt
                    ' of 0, a negative value or text is skipped without an error.
                    With mydt
                        For i As Integer = 0 To .Rows.Count - 1

                            If .Rows(i)("SV") <> "V" Then
                                Continue For
                            End If

                            If IsNumeric(.Rows(i)("InAmt")) = False Then
                                Continue For
                            End If

                            If .Rows(i)("InAmt") <= 0 Then
                                Continue For
                            End If

                            ' strWHID is overwritten for every staged row. The last table that
                            ' stages a row therefore decides its value, in the order mydt
                            ' (ComboC43), mydt4 (ComboC13), mydt6 (ComboC63), mydt7 (ComboC04). If
                            ' only mydt and mydt7 stage rows, the ComboC04 value is used.
                            strWHID = Fun_App10.Trim(ComboC43.SelectedValue & "")

                            ' The insert has no column list and fills eight values in column
                            ' order. The order is the layout copied from TBB101, so it must match
                            ' that table. A01 stays blank until the new header number is stamped
                            ' in, and the loop index i is used as A02.
                            tSQLs = "Insert into " & Ft_TableTemp("TBB101Temp")
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(i, True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(1), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(8), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(7), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_銷貨收入, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert(.Rows(i)(9) & "", False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True

                        Next
                    End With

                    ' mydt4 uses column 3 as its amount and the same positive-number filter. Its
                    ' last value is fixed at "00003".
                    With mydt4
                        For i As Integer = 0 To .Rows.Count - 1

                            If .Rows(i)("SV") <> "V" Then
                                Continue For
                            End If

                            If IsNumeric(.Rows(i)(3)) = False Then
                                Continue For
                            End If

                            If .Rows(i)(3) <= 0 Then
                                Continue For
                            End If

                            strWHID = Fun_App10.Trim(ComboC13.SelectedValue & "")

                            tSQLs = "Insert into " & Ft_TableTemp("TBB101Temp")
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(i, True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(1), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(5), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(3), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_進貨退回, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False), False)
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert("00003", False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True

                        Next
                    End With

                    '訂金應收
                    With mydt6
                        For i As Integer = 0 To .Rows.Count - 1

                            If .Rows(i)("SV") <> "V" Then
                                Continue For
                            End If

                            If IsNumeric(.Rows(i)(3)) = False Then
                                Continue For
                            End If

                            If .Rows(i)(3) <= 0 Then
                                Continue For
                            End If

                            ' The deposit taken for an order cannot exceed C46-C92 of its TBB009L
                            ' row. For example, with 1000 still available and 1200 entered, the
                            ' whole receipt is rejected and rolled back.
                            Dim y101 As String = ""
                            tSQLs = " select C46-C92 from TBB009L "
                            tSQLs = tSQLs & String.Format(" where A01={0}", SqlInsert(.Rows(i)(1), False))
                            y101 = CDBL_X(AdoConn1.GetData(AdoConn1, tSQLs, False))

                            If CDBL_X(.Rows(i)(3)) > CDBL_X(y101) Then
                                isCloseDate = "【訂單】單號:" & .Rows(i)(1) &
                                    Fun_Days.vbCrLf2 & "可收款訂金金額:" & CDBL_X(y101) &
                                    Fun_Days.vbCrLf2 & "此次收款額" & CDBL_X(.Rows(i)(3)) & "已超過。"
                                Err.Description = isCloseDate
                                Err.Raise(1)
                            End If

                            strWHID = Fun_App10.Trim(ComboC63.SelectedValue & "")
                            ' When column 5 of the row is blank, the deposit row falls back to
                            ' "00003", the same value that mydt4 and mydt7 always use.
                            Dim strC05 As String = .Rows(i)(5) & ""
                            If strC05.Trim = "" Then strC05 = "00003"

                            tSQLs = "Insert into " & Ft_TableTemp("TBB101Temp")
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(i, True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(1), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(7), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(3), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_訂單訂金, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False), False)
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert(strC05, False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True

                        Next
                    End With
                    '其他收入
                    With mydt7
                        ' mydt7 is staged like mydt4, with column 3 as the amount and a fixed
                        ' "00003", but with the 其他收入 code.
                        For i As Integer = 0 To .Rows.Count - 1

                            If .Rows(i)("SV") <> "V" Then
                                Continue For
                            End If

                            If IsNumeric(.Rows(i)(3)) = False Then
                                Continue For
                            End If

                            If .Rows(i)(3) <= 0 Then
                                Continue For
                            End If

                            strWHID = Fun_App10.Trim(ComboC04.SelectedValue & "")

                            tSQLs = "Insert into " & Ft_TableTemp("TBB101Temp")
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(i, True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(1), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(5), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(3), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_其他收入, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False), False)
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert("00003", False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True

                        Next
                    End With

                    Dim x118Msg As String = ""
                    ' strWHID is passed to Fun_Appdef.fun_收付款_WHID before the two helpers run. It
                    ' is written to TBB100, to TBB012 and to the voucher.
                    Fun_Appdef.fun_收付款_WHID(strWHID)
                    ' pri_支出費用 and pri_收入費用 receive the flags, the totals and the shared tSQL. A
                    ' False return carries its message in the last argument. isL1/isL3 and
                    ' MyMoney4/MyMoney5 are read afterwards to decide what goes into TBB012.
                    If pri_支出費用(isL1, MyMoney4, tSQL, x118Msg) = False Then
                        Err.Description = x118Msg
                        Err.Raise(1)
                    End If

                    Dim x117Msg As String = ""
                    If pri_收入費用(isL3, MyMoney5, tSQL, x117Msg) = False Then
                        Err.Description = x117Msg
                        Err.Raise(1)
                    End If

                    ' The closing-date check through Fun_App10.CheckCloseDate runs only when one
                    ' of the helpers set its flag. It writes its message into isCloseDate.
                    If (isL1 Or isL3) AndAlso Fun_App10.CheckCloseDate(PuWarehouse, TxtC01.Text, isCloseDate, "") = False Then
                        Err.Description = isCloseDate
                        Err.Raise(1)
                    End If

                    '銷貨退回折抵
                    With mydt3
                        ' Rows of mydt3 are staged by amount alone, with no SV tick check. Every
                        ' row with a numeric C37 above zero is used.
                        For i As Integer = 0 To .Rows.Count - 1
                            If IsNumeric(.Rows(i)("C37")) = False Then Continue For
                            If CDBL_X(.Rows(i)("C37")) <= 0 Then Continue For
                            Dim b37 As String = ""
                            ' A row's C37 may not exceed C37-C38 of the matching TBB009R row. For
                            ' example, 300 available with 350 entered raises the error, and the
                            ' transaction rolls back.
                            tSQLs = " select C37-C38 from TBB009R "
                            tSQLs = tSQLs & String.Format(" where A01={0}", SqlInsert(.Rows(i)(1), False))
                            b37 = CDBL_X(AdoConn1.GetData(AdoConn1, tSQLs, False))
                            If CDBL_X(.Rows(i)("C37")) > CDBL_X(b37) Then
                                isCloseDate = "【銷售退回抵扣】單號:" & .Rows(i)(1) &
                                        Fun_Days.vbCrLf2 & "可折抵金額:" & CDBL_X(b37) &
                                        Fun_Days.vbCrLf2 & "此次抵扣額" & CDBL_X(.Rows(i)("C37")) & "已超過。"
                                Err.Description = isCloseDate
                                Err.Raise(1)
                            End If

                            tSQLs = "Insert into " & Ft_TableTemp("TBB106Temp")
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(i, True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(1), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(5), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)(3), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("A", False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert("", False), False)
                            tSQL.AppendLine(tSQLs)
                            isL2 = True
                        Next


                    End With

                    ' A row is staged only when both C08 and A02 are filled. The plain Or
                    ' evaluates both tests, so the trim on A02 runs even when C08 is not numeric.
                    With mydt5
                        For i As Integer = 0 To .Rows.Count - 1

                            If IsNumeric(.Rows(i)("C08")) = False Or Fun_App10.Trim(.Rows(i)("A02")) = "" Then Continue For
                            If CDBL_X(.Rows(i)("C08")) <= 0 Then Continue For

                            ' An explicit column list is used here, so the other columns of the
                            ' TBB103 copy keep their defaults. C01 is set to Cdays().
                            tSQLs = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                            tSQLs = "Insert into " & Ft_Tb("TBB103Temp_201015") & "(" & tSQLs & ")"
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("A02"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(Cdays(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("C03"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("C04"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("C08"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("A", False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert("", False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True
                        Next
                    End With

                    ' Rows of mydt9 need a numeric C09 above zero and a non-blank A01. C09 goes
                    ' into C02 and C03 is fixed at 0.
                    With mydt9
                        For i As Integer = 0 To .Rows.Count - 1

                            If IsNumeric(.Rows(i)("C09")) = False Or Fun_App10.Trim(.Rows(i)("A01")) = "" Then Continue For
                            If CDBL_X(.Rows(i)("C09")) <= 0 Then Continue For

                            tSQLs = " A01,A02,C01,C02,C03,C04,C05"
                            tSQLs = "Insert into " & Ft_Tb("TBB188Temp_230926") & "(" & tSQLs & ")"
                            tSQLs = tSQLs & " Values("
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("A01"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("C02"), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(.Rows(i)("C09"), True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert("", False))
                            tSQL.AppendLine(tSQLs)
                            isL2 = True
                        Next
                    End With

                    ' Runs everything collected so far in one call: the staging-table creation,
                    ' each staged insert and whatever the two helpers added.
                    Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)

                    ' isL2 here means at least one staged insert was built since the flag was
                    ' reset. Only then are the header and TBB012 rows created.
                    If isL2 = True Then
                        Dim sReMemo As String = ""
                        ' Fun_App7.RE_MEMO fills MyCode2, MyCode3, MyMemo32 and MyMemo33 from the
                        ' four source tables, reading C04N or C02N. sReMemo is shared across the
                        ' four calls.
                        Fun_App7.RE_MEMO("C04N", mydt, MyCode2, sReMemo, 0)
                        Fun_App7.RE_MEMO("C02N", mydt4, MyCode3, sReMemo, 0)
                        Fun_App7.RE_MEMO("C04N", mydt6, MyMemo32, sReMemo, 0)
                        Fun_App7.RE_MEMO("C02N", mydt7, MyMemo33, sReMemo, 0)

                        ' The memo starts from TxtC09. A bracketed section is added for each
                        ' non-empty result, in this order: mydt, mydt6, mydt4, mydt7.
                        MyMemo = TxtC09.Text
                        If MyCode2.Trim <> "" Then
                            MyMemo = MyMemo & fw("【給顧客收款﹕") & MyCode2 & "】"
                        End If

                        If MyMemo32.Trim <> "" Then
                            MyMemo = MyMemo & fw("【給顧客收款(訂金)﹕") & MyMemo32 & "】"
                        End If

                        If MyCode3.Trim <> "" Then
                            MyMemo = MyMemo & fw("【廠商的退款﹕") & MyCode3 & "】"
                        End If

                        If MyMemo33.Trim <> "" Then
                            MyMemo = MyMemo & fw("【給顧客收款(其他收入)﹕") & MyMemo33 & "】"
                        End If

                        ' The memo is cut to 1000 characters. A 1030-character memo loses its last
                        ' 30, which can include the closing bracket of the final section.
                        If MyMemo.Length > 1000 Then
                            MyMemo = MyMemo.Substring(0, 1000)
                        End If

                        ' NumberMY produces the new A01 for TBB100 from the date in TxtC01. This
                        ' number becomes the key stamped into every staging table.
                        MyCodeN = Fun_Days.NumberMY(AdoConn1, "TBB100", "A01", TxtC01.Text, False)

                        ' C04 is stored as CDBL_X(TxtC04).ToString, while the other amount fields
                        ' are stored from their text boxes as entered. C13 is fixed at 0.
                        tSQLs = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15"
                        tSQLs = " Insert into TBB100 (" & tSQLs & ") Values("
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(MyCodeN, False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC01.Text, False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC02.Text, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC03.Text, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(CDBL_X(TxtC04.Text).ToString, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(ComboC05.SelectedValue & "", False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(strWHID, False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(MyMemo, False))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC10.Text, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC11.Text, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC12.Text, True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                        tSQLs = tSQLs & String.Format("{0},", SqlInsert(TxtC14.Text, True))
                        tSQLs = tSQLs & String.Format("{0})", SqlInsert(TxtC15.Text, True))
                        tSQL.AppendLine(tSQLs)

                        ' None of these UPDATEs has a WHERE clause, so every staged row receives
                        ' the new number. This works only because the staging tables were created
                        ' empty in this same run.
                        tSQLs = " Update " & Ft_TableTemp("TBB101Temp")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        tSQLs = " Update " & Ft_TableTemp("TBB102Temp")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        ' Existing TBB102Un rows carrying the new number are deleted before the
                        ' staged rows are copied into that table.
                        tSQLs = " Delete from TBB102Un  "
                        tSQLs = tSQLs & String.Format(" where A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        tSQLs = " Update " & Ft_TableTemp("TBB102UnTemp")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        tSQLs = " Update " & Ft_TableTemp("TBB102DEPTTemp")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        tSQLs = " Update " & Ft_TableTemp("TBB106Temp")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        tSQLs = " Update " & Ft_Tb("TBB103Temp_201015")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)

                        tSQLs = " Update " & Ft_Tb("TBB188Temp_230926")
                        tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCodeN, False))
                        tSQL.AppendLine(tSQLs)
                        Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)


                        ' When the expense helper set isL1, a TBB012 row is written with its own
                        ' number. MyCodeN goes into C11 to link it back to the TBB100 header.
                        If isL1 = True Then
                            MyCode2YM = Fun_Days.NumberMY(AdoConn1, "TBB012", "A01", TxtC01.Text, False)
                            tSQLs = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                            tSQLs = " insert into TBB012 (" & tSQLs & ") values ("
                            tSQLs &= SqlInsert(MyCode2YM, False) & ","
                            tSQLs &= SqlInsert("A", False) & ","
                            tSQLs &= SqlInsert(TxtC01.Text, False) & ","
                            ' C02 records the sign of MyMoney4: "0" for zero or positive, "1" for
                            ' negative. For example, -300 gives "1". The amount itself is stored
                            ' unchanged in both C03 and C04.
                            If MyMoney4 >= 0 Then
                                tSQLs &= SqlInsert("0", False) & ","
                            Else
                                tSQLs &= SqlInsert("1", False) & ","
                            End If
                            tSQLs &= SqlInsert(MyMoney4.ToString, True) & ","
                            tSQLs &= SqlInsert(MyMoney4.ToString, True) & ","

                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert(strUserName, False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("X", False) & ","
                            tSQLs &= SqlInsert(MyCodeN, False) & ","

                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(Ctime(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(strWHID, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(dayHms(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(dayHms(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(PubLoginID, False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert(PubLoginID, False))
                            tSQL.AppendLine(tSQLs)

                            ' The expense rows staged in TBB013Temp receive the TBB012 number
                            ' rather than MyCodeN.
                            tSQLs = " Update " & Ft_TableTemp("TBB013Temp")
                            tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCode2YM, False))
                            tSQL.AppendLine(tSQLs)
                            Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)

                        End If

                        ' The income entry always stores "1" in C02. The isL1 block has already
                        ' executed its insert before this second NumberMY call on TBB012.
                        If isL3 = True Then
                            MyCode3YM = Fun_Days.NumberMY(AdoConn1, "TBB012", "A01", TxtC01.Text, False)

                            tSQLs = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                            tSQLs = " insert into TBB012 (" & tSQLs & ") values ("
                            tSQLs &= SqlInsert(MyCode3YM, False) & ","
                            tSQLs &= SqlInsert("A", False) & ","
                            tSQLs &= SqlInsert(TxtC01.Text, False) & ","
                            tSQLs &= SqlInsert("1", False) & ","
                            tSQLs &= SqlInsert(MyMoney5.ToString, True) & ","
                            tSQLs &= SqlInsert(MyMoney5.ToString, True) & ","

                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert(strUserName, False) & ","
                            tSQLs &= SqlInsert("", False) & ","
                            tSQLs &= SqlInsert("X", False) & ","
                            tSQLs &= SqlInsert(MyCodeN, False) & ","

                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(Ctime(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("", False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert("0", True))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(strWHID, False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(dayHms(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(dayHms(), False))
                            tSQLs = tSQLs & String.Format("{0},", SqlInsert(PubLoginID, False))
                            tSQLs = tSQLs & String.Format("{0})", SqlInsert(PubLoginID, False))
                            tSQL.AppendLine(tSQLs)

                            ' The income rows in TBB013UnTemp receive the second TBB012 number,
                            ' which keeps them apart from the expense rows headed for the same
                            ' TBB013 table.
                            tSQLs = " Update " & Ft_TableTemp("TBB013UnTemp")
                            tSQLs = tSQLs & String.Format(" Set A01={0}", SqlInsert(MyCode3YM, False))
                            tSQL.AppendLine(tSQLs)
                            Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)

                        End If
                    End If

                    ' The staged rows are copied into the live tables using explicit column lists.
                    ' Staging tables that received no rows add nothing.
                    tSQLs = " Insert into TBB101 (A01,A02,C01,C02,C03,C04,C05,C06)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04,C05,C06 From " & Ft_TableTemp("TBB101Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB106 (A01,A02,C01,C02,C03,C04,C05)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04,C05 From " & Ft_TableTemp("TBB106Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB102 (A01,A02,C01,C02,C03,C04)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB102Un (A01,A02,C01,C02,C03,C04)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102UnTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB102DEPT (A01,A02,C01,C02,C03,C04)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102DEPTTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB103 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10 From " & Ft_Tb("TBB103Temp_201015")
                    tSQL.AppendLine(tSQLs)


                    ' Both TBB013 staging tables feed the same live table, each under its own
                    ' TBB012 number.
                    tSQLs = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                    tSQLs = tSQLs & " Select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                    tSQLs = tSQLs & " Select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013UnTemp")
                    tSQL.AppendLine(tSQLs)


                    tSQLs = " Insert into TBB188 (A01,A02,C01,C02,C03,C04,C05)"
                    tSQLs = tSQLs & " Select A01,A02,C01,C02,C03,C04,C05 From " & Ft_Tb("TBB188Temp_230926")
                    tSQL.AppendLine(tSQLs)
                    Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)

                    tSQL.Clear()

                    '應收整批沖帳
                    If Fun_App10.fun_應收整批沖帳(AdoConn1, "A", TxtC02.Text, tSQLs) = False Then
                        Err.Description = tSQLs
                        Err.Raise(1)
                    End If

                    '清空TEMP
                    tSQL.Clear()
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB101Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB106Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102UnTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB103Temp_201015")
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " Drop Table " & Ft_TableTemp("TBB013Temp")
                    tSQL.AppendLine(tSQLs)
                    tSQLs = " Drop Table " & Ft_TableTemp("TBB013UnTemp")
                    tSQL.AppendLine(tSQLs)

                    tSQLs = " Drop Table " & Ft_TableTemp("TBB188Temp_230926")
                    tSQL.AppendLine(tSQLs)
                    Exec_SqlMSAC(AdoConn1, tSQL, False, Nothing, Nothing)

                End If

                Dim tPNo As String = ""
                ' The voucher is created from MyCodeN and strWHID. Its failure rolls back
                ' everything, and tSQLs carries the message.
                If Fun_Appdef.fun_傳票_收款_Add(AdoConn1, MyCodeN, strWHID, tPNo, tSQLs) = False Then
                    Err.Description = tSQLs
                    Err.Raise(1)
                End If


                ' The commit is the only point where the receipt becomes permanent.
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' After the rollback, MyCodeN is cleared so that the success block below does not
                ' run. The error is raised again to the outer Catch, which shows it.
                AdoConn1.objCmd.Transaction.Rollback()
                MyCodeN = ""
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

        ' A non-empty MyCodeN means the commit succeeded. The number is shown and the entry fields
        ' are reset for the next receipt.
        If MyCodeN.Trim <> "" Then
            MsgBox_fw(fw("收款成功，收款單號：") & MyCodeN, MsgBoxStyle.OkOnly, "")

            TxtC02.Text = "0"
            TxtC04.Text = "0"
            TxtC03.Text = "0"
            TxtC09.Text = ""
            TxtC10.Text = "0"
            TxtC11.Text = "0"
            TxtC14.Text = "0"


            ' PrleOK and PrNo keep the committed number for printing.
            PrleOK = True
            PrNo = MyCodeN

            ' The first source table that still has rows decides what reloads, checked in the
            ' order mydt, mydt4, mydt6, then mydt7 by default. Its own grid is refreshed, and the
            ' other source tables are cleared. For example, an empty mydt with rows in mydt4
            ' reloads ShowGrid4 and clears mydt, mydt6 and mydt7.
            If mydt.Rows.Count > 0 Then

                ShowGrid()
                ShowGrid2()
                ShowGrid8()
                ShowGrid9()

                ShowGrid3() '銷售退回折抵
                ShowGrid5()
                mydt4.Clear()
                mydt6.Clear()
                mydt7.Clear()

            ElseIf mydt4.Rows.Count > 0 Then
                Call ShowGrid2()
                Call ShowGrid8()
                ShowGrid3() '銷售退回折抵
                Call ShowGrid4()
                Call ShowGrid5()
                mydt.Clear()
                mydt6.Clear()
                mydt7.Clear()
            ElseIf mydt6.Rows.Count > 0 Then
                ShowGrid2()
                ShowGrid8()
                ShowGrid3() '銷售退回折抵
                ShowGrid5()
                ShowGrid6()
                mydt.Clear()
                mydt4.Clear()

                mydt7.Clear()
            Else
                ShowGrid2()
                ShowGrid8()
                ShowGrid3() '銷售退回折抵
                ShowGrid5()
                ShowGrid7()
                mydt.Clear()
                mydt4.Clear()
                mydt6.Clear()
            End If


        End If


        ' These four calls run after every click that gets past the first check, whether the
        ' receipt was saved or not.
        subGpdt()
        subGpdtB()

        subGp訂金應收()
        subGp其他收入()


    End Sub

End Class
