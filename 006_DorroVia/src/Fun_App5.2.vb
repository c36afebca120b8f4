' Turns each qualifying row of mydt4 into SQL insert text appended to sb. Each row gets a header
' row plus component rows, which come from the row's TBA011 record and its TBA011GRSA and
' TBA011GRIT rows, read through AdoConn1. Only the selects run against the database here; the
' inserts are just collected in sb, so the caller must execute sb afterwards. The ByRef counters
' intSRow and intIRow number the GRSA-derived and GRIT-derived rows and keep counting across
' calls, while intQ numbers accepted rows from 1 within one call. leUpData is set True as soon as
' any row is accepted.
Imports EzTooL.EzTools
Imports EzTooL.Fun_App

Partial Module Fun_App5

    ''' <summary>
    ''' mydt4 supplies rows read through columns C01 to C18, and cTxA01 and cTxA02 become the first
    ''' two values of every generated row. cWHID is used only in the myP0 rows. intSRow and intIRow
    ''' must hold the next sequence numbers when the method is called, and they come back advanced.
    ''' sb is appended to, never cleared.
    ''' </summary>
    Public Sub OrderIn_DtillUpdate_mydt4_ALL_TEST(cTxA01 As String, cTxA02 As String, cWHID As String,
                                    ByVal cTableGS As String,
                                    ByVal cTableGR As String,
                                         ByVal cTable10 As String,
                                         ByVal cTable11 As String,
                                         ByRef leUpData As Boolean,
                                    ByRef intSRow As Integer, ByRef intIRow As Integer, ByRef mydt4 As DataTable, ByRef sb As System.Text.StringBuilder)
        ' Header sequence for accepted rows. It is raised only after a row's component rows have
        ' been generated, so skipped rows leave no gaps.
        Dim intQ As Integer = 1
        Dim Sqr As String
        ' dt4, dt40 and dtA are reused for every mydt4 row, so each is cleared (and dt4/dt40 also
        ' reset) after use to stop rows from one iteration leaking into the next.
        Dim dt4 As New DataTable
        Dim dt40 As New DataTable
        Dim dtA As New DataTable

        Dim Amt02 As Double
        Dim cTA01, cTA09, cTA04, cTA05 As String
        ' Names without Temp feed LangTBHand to get the column lists, and the Temp names are the
        ' insert targets passed through Ft_TableTemp. myP0 is written to directly with its own
        ' explicit column list.
        Dim myXG As String = "TBB011" & cTableGR
        Dim myXI As String = "TBB011" & cTable11
        Dim myD0 As String = "TBB010" & cTable10
        Dim myP0 As String = "TBB011" & cTableGS
        Dim myDHX As String = "TBB011" & cTableGR & "Temp"
        Dim myXIX As String = "TBB011" & cTable11 & "Temp"
        Dim myD0X As String = "TBB010" & cTable10 & "Temp"

        Dim xFldJ As String

        intQ = 1
        For k As Integer = 0 To mydt4.Rows.Count - 1
            ' A row is used only when C01 is non-blank and C02 is numeric and above zero. This
            ' guarantees that Amt02, used as a divisor and multiplier below, is never zero. Rows
            ' that fail are skipped without touching any counter.
            If Trim(mydt4.Rows(k)("C01") & "") <> "" AndAlso IsNumeric(mydt4.Rows(k)("C02") & "") = True AndAlso Convert.ToDouble(mydt4.Rows(k)("C02") & "") > 0 Then
                ' The value order below must match the column order returned by LangTBHand(myXG).
                ' C01 appears twice, as the fourth value and again after the three zero columns.
                Sqr = " insert into " & Ft_TableTemp(myDHX) & " (" & LangTBHand(myXG) & ") values ("
                Sqr = Sqr & SqlInsert(cTxA01) & ","
                Sqr = Sqr & SqlInsert(cTxA02) & ","
                Sqr = Sqr & SqlInsert(intQ, True) & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C01") & "") & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C02") & "", True) & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C03") & "", True) & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C04") & "", True) & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C05") & "") & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C06") & "", True) & ","
                Sqr = Sqr & SqlInsert("") & ","
                Sqr = Sqr & SqlInsert("") & ","
                Sqr = Sqr & SqlInsert("") & ","
                Sqr = Sqr & SqlInsert("") & ","
                Sqr = Sqr & SqlInsert("") & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C13") & "") & ","
                Sqr = Sqr & SqlInsert("0", True) & ","
                Sqr = Sqr & SqlInsert("0", True) & ","
                Sqr = Sqr & SqlInsert("0", True) & ","
                Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C01") & "") & ","
                Sqr = Sqr & String.Format("{0},", SqlInsert(mydt4.Rows(k)("C18") & ""))
                Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                Sqr = Sqr & String.Format("{0})", SqlInsert("0", True))
                ' Only collected, not executed.
                sb.AppendLine(Sqr)

                cTA01 = mydt4.Rows(k)("C01") & ""
                Amt02 = Convert.ToDouble(mydt4.Rows(k)("C02") & "")
                cTA04 = mydt4.Rows(k)("C04") & ""
                cTA05 = mydt4.Rows(k)("C05")
                ' Reads C09 for the row's C01 code. Only the first returned row is used.
                Sqr = " select C01,C09 from TBA011 where 1=1 "
                Sqr = Sqr + String.Format(" and A01={0}", SqlInsert(cTA01))
                AdoConn1.objCmd.CommandText = Sqr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dtA)
                ' A non-numeric C09, including a null, is treated as zero for both the comparison
                ' and the branch choice below.
                If IsNumeric(dtA.Rows(0)("C09")) = False Then
                    cTA09 = "0"
                Else
                    cTA09 = dtA.Rows(0)("C09")
                End If
                ' Forcing a non-numeric C04 to "0" lets the CDbl calls below convert it.
                If IsNumeric(cTA04) = False Then cTA04 = "0"
                ' Clear keeps the columns, so the next iteration's Fill of the same query reuses
                ' them.
                dtA.Clear()

                ' Chooses the simple scaling path when C04 divided by the C02 quantity equals C09
                ' exactly; for example C02=2, C04=200, C09=100 gives 200/2=100. Otherwise the C04
                ' total is spread over the component rows further down. The comparison is an exact
                ' Double equality.
                If CDBL_X(cTA09) = CDbl(cTA04) / Amt02 Then
                    '處理TBA011GRSA 資料庫
                    Sqr = " Select b.A01 as Code,b.C01 as DillCode,"
                    Sqr = Sqr & " b.C02 as Qty,b.C03 as QAmt ,b.C04 as Amt "
                    Sqr = Sqr & " from TBA011 a "
                    Sqr = Sqr & " inner join TBA011GRSA b on a.A01=b.A01 "
                    Sqr = Sqr & " where a.C51='Y'"
                    Sqr = Sqr + String.Format(" and a.A01={0}", SqlInsert(cTA01))
                    AdoConn1.objCmd.CommandText = Sqr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    ' Only items whose TBA011.C51 is 'Y' produce GRSA rows. An item without that
                    ' flag generates no component rows but still advances intQ and sets leUpData.
                    AdoConn1.objAdapt.Fill(dt4)
                    For j As Integer = 0 To dt4.Rows.Count - 1
                        Sqr = " insert into " & Ft_TableTemp(myD0X) & " (" & LangTBHand(myD0) & " ) values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intSRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("DillCode") & "") & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("QAmt") & "", True) & ","
                        ' Component amount times the row quantity, rounded to intRound places.
                        ' With Amt 30 and Amt02 2 this writes 60.
                        Sqr = Sqr & SqlInsert(RoundS(dt4.Rows(j)("Amt") * Amt02, intRound), True) & ","
                        Sqr = Sqr & SqlInsert(cTA05) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C06"), True) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C13") & "") & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        ' Component quantity scaled the same way, e.g. Qty 1.5 with Amt02 2 gives
                        ' 3.
                        Sqr = Sqr & SqlInsert(RoundS(dt4.Rows(j)("Qty") * Amt02, intRound), True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert(cTA01))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0})", SqlInsert(""))
                        ' Each GRSA-derived row takes the next intSRow, so numbering continues
                        ' across mydt4 rows and across calls.
                        intSRow = intSRow + 1
                        sb.AppendLine(Sqr)
                    Next

                    dt4.Clear()
                    ' Reset drops the columns as well as the rows, so the GRIT Fill below builds
                    ' its schema afresh.
                    dt4.Reset()
                    '處理TBA011GRIT 資料庫
                    Sqr = " Select b.A01 as Code,b.C01 as DillCode,"
                    Sqr = Sqr & "b.C02 as Qty,b.C03 as QAmt,b.C04 as Amt "
                    Sqr = Sqr & " from TBA011 a"
                    Sqr = Sqr & " inner join TBA011GRIT b on a.A01=b.A01 "
                    Sqr = Sqr & " where a.C51='Y'"
                    Sqr = Sqr + String.Format(" and a.A01={0}", SqlInsert(cTA01))
                    AdoConn1.objCmd.CommandText = Sqr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    ' GRIT rows use the same C51='Y' filter and the same column aliases as the
                    ' GRSA query.
                    AdoConn1.objAdapt.Fill(dt4)
                    For j As Integer = 0 To dt4.Rows.Count - 1
                        Sqr = " insert into " & Ft_TableTemp(myXIX) & " (" & LangTBHand(myXI) & " ) values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intIRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("DillCode") & "") & ","
                        ' Unlike the GRSA insert, the scaled quantity comes before QAmt here,
                        ' matching the column order of LangTBHand(myXI).
                        Sqr = Sqr & SqlInsert(RoundS(dt4.Rows(j)("Qty") * Amt02, intRound), True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("QAmt"), True) & ","
                        Sqr = Sqr & SqlInsert(RoundS(dt4.Rows(j)("Amt") * Amt02, intRound), True) & ","
                        Sqr = Sqr & SqlInsert(cTA05) & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C06"), True) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C13")) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert(cTA01))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0})", SqlInsert("0", True))
                        sb.AppendLine(Sqr)
                        ' Each GRIT-derived row also gets a companion row in myP0 with the same
                        ' intIRow, the warehouse id cWHID and the same scaled quantity. The 14
                        ' values below line up one-for-one with xFldJ.
                        xFldJ = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                        Sqr = " insert into " & myP0 & "  (" & xFldJ & ") values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intIRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("DillCode") & "") & ","
                        Sqr = Sqr & SqlInsert(cWHID) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(RoundS(dt4.Rows(j)("Qty") * Amt02, intRound), True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0})", SqlInsert(""))
                        sb.AppendLine(Sqr)
                        ' intIRow advances only after both the temp row and its myP0 companion
                        ' have used it, which keeps the pair on one number.
                        intIRow = intIRow + 1
                    Next
                    dt4.Clear()
                    dt4.Reset()
                    ' Marks the row as accepted so the next accepted row gets the following header
                    ' number.
                    intQ = intQ + 1
                    leUpData = True
                Else
                    ' Reached when C04 is not exactly C09 times C02. The C04 total is then
                    ' distributed over the GRSA and GRIT rows, and the last row absorbs rounding.
                    Dim nCX As Double

                    Dim nXXX, nAmtD As Double
                    ' nCX starts as the full C04 total and is reduced as amounts are assigned, so
                    ' what remains is the leftover still to be placed.
                    nCX = CDbl(cTA04)
                    Sqr = " Select b.A01 as Code,b.C01 as DillCode,"
                    Sqr = Sqr & " b.C02 as Qty,"
                    Sqr = Sqr & " b.C03 as QAmt,"
                    Sqr = Sqr & " b.C04 as Amt "
                    Sqr = Sqr & " from TBA011 a "
                    Sqr = Sqr & " inner join TBA011GRSA b on a.A01=b.A01 "
                    Sqr = Sqr & " where a.C51='Y'"
                    Sqr = Sqr + String.Format(" and a.A01={0}", SqlInsert(cTA01))
                    AdoConn1.objCmd.CommandText = Sqr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    ' Both component sets are loaded before any amounts change, because the
                    ' distribution below needs to know whether dt40 is empty while it handles dt4.
                    AdoConn1.objAdapt.Fill(dt4)

                    Sqr = " Select b.A01 as Code,b.C01 as DillCode,"
                    Sqr = Sqr & " b.C02 as Qty,"
                    Sqr = Sqr & " b.C03 as QAmt,"
                    Sqr = Sqr & " b.C04 as Amt "
                    Sqr = Sqr & " from TBA011 a"
                    Sqr = Sqr & " inner join TBA011GRIT b on a.A01=b.A01 "
                    Sqr = Sqr & " where a.C51='Y'"
                    Sqr = Sqr + String.Format(" and a.A01={0}", SqlInsert(cTA01))
                    AdoConn1.objCmd.CommandText = Sqr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(dt40)

                    ' With C09 zero no proportion can be formed. The whole C04 total goes to the
                    ' first GRIT row, or to the first GRSA row if there are no GRIT rows, and
                    ' every other Amt becomes 0. For example, C04=50 with two GRIT rows gives 50
                    ' and 0, and all GRSA rows get 0.
                    If CDbl(cTA09) = 0 Then
                        ' GRIT rows are handled first, so they take the total before GRSA rows do.
                        For m As Integer = 0 To dt40.Rows.Count - 1
                            If nCX = 0 Then
                                dt40.Rows(m)("Amt") = 0
                                ' Quantities are scaled by Amt02 in every case; only the amounts
                                ' depend on nCX.
                                dt40.Rows(m)("Qty") = RoundS(dt40.Rows(m)("Qty") * Amt02, intRound)
                            Else
                                dt40.Rows(m)("Amt") = nCX : nCX = 0
                                dt40.Rows(m)("Qty") = RoundS(dt40.Rows(m)("Qty") * Amt02, intRound)
                            End If
                        Next

                        For m As Integer = 0 To dt4.Rows.Count - 1
                            If nCX = 0 Then
                                dt4.Rows(m)("Amt") = 0
                                dt4.Rows(m)("Qty") = RoundS(dt4.Rows(m)("Qty") * Amt02, intRound)
                            Else
                                dt4.Rows(m)("Amt") = nCX : nCX = 0
                                dt4.Rows(m)("Qty") = RoundS(dt4.Rows(m)("Qty") * Amt02, intRound)
                            End If
                        Next
                    Else
                        For k0 As Integer = 0 To dt4.Rows.Count - 1
                            ' Each amount becomes its share of C09 applied to C04: Amt / C09 *
                            ' C04. For example, C09=100, C04=50, Amt=30 gives 15. When C04 equals
                            ' C09*C02 this equals Amt*Amt02, the same result as the first branch.
                            nXXX = dt4.Rows(k0)("Amt") / cTA09
                            nAmtD = CDbl(cTA04) * nXXX
                            ' RoundS is called here without intRound, unlike the quantity
                            ' rounding.
                            nAmtD = RoundS(nAmtD)
                            dt4.Rows(k0)("Amt") = nAmtD
                            dt4.Rows(k0)("Qty") = RoundS(dt4.Rows(k0)("Qty") * Amt02, intRound)

                        Next
                        For k0 As Integer = 0 To dt40.Rows.Count - 1
                            nXXX = dt40.Rows(k0)("Amt") / cTA09
                            nAmtD = CDbl(cTA04) * nXXX
                            nAmtD = RoundS(nAmtD)
                            dt40.Rows(k0)("Amt") = nAmtD
                            dt40.Rows(k0)("Qty") = RoundS(dt40.Rows(k0)("Qty") * Amt02, intRound)

                        Next

                        ' Subtracts every rounded GRSA amount from nCX. If there are no GRIT rows,
                        ' the last GRSA row is overwritten with the leftover so the amounts sum
                        ' exactly to C04. For example, C04=10, C09=3 and three Amts of 1: if
                        ' RoundS yields 3.33 each, the last becomes 10-3.33-3.33=3.34.
                        For k0 As Integer = 0 To dt4.Rows.Count - 1
                            If dt4.Rows.Count - 1 = k0 Then
                                If dt40.Rows.Count = 0 Then
                                    dt4.Rows(k0)("Amt") = nCX : nCX = 0
                                Else
                                    ' With GRIT rows present, the last GRSA row keeps its
                                    ' proportional amount and the leftover passes on to the GRIT
                                    ' rows.
                                    nCX = nCX - dt4.Rows(k0)("Amt")
                                End If

                            Else
                                nCX = nCX - dt4.Rows(k0)("Amt")
                            End If


                        Next
                        ' The last GRIT row receives whatever nCX is left after all earlier GRSA
                        ' and GRIT amounts. The combined GRSA-then-GRIT sequence therefore totals
                        ' C04. If both tables are empty, nothing is written.
                        For k0 As Integer = 0 To dt40.Rows.Count - 1
                            If dt40.Rows.Count - 1 = k0 Then
                                dt40.Rows(k0)("Amt") = nCX : nCX = 0
                            Else
                                nCX = nCX - dt40.Rows(k0)("Amt")
                            End If

                        Next
                    End If
                    ' Amounts and quantities were already scaled and rounded above, so they are
                    ' inserted as they stand here.
                    For j As Integer = 0 To dt4.Rows.Count - 1
                        Sqr = " insert into " & Ft_TableTemp(myD0X) & " (" & LangTBHand(myD0) & " ) values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intSRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("DillCode") & "") & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("QAmt") & "", True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("Amt"), True) & ","
                        Sqr = Sqr & SqlInsert(cTA05) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C06"), True) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C13") & "") & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & SqlInsert(dt4.Rows(j)("Qty"), True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert(cTA01))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0})", SqlInsert(""))
                        intSRow = intSRow + 1
                        sb.AppendLine(Sqr)
                    Next
                    ' dt4 is reset straight after its inserts, but dt40 is kept until its own loop
                    ' has run.
                    dt4.Clear()
                    dt4.Reset()
                    ' Same paired output as the first branch: a temp GRIT row and a myP0 row that
                    ' share intIRow.
                    For j As Integer = 0 To dt40.Rows.Count - 1
                        Sqr = " insert into " & Ft_TableTemp(myXIX) & " (" & LangTBHand(myXI) & " ) values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intIRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("DillCode") & "") & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("Qty"), True) & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("QAmt"), True) & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("Amt"), True) & ","
                        Sqr = Sqr & SqlInsert(cTA05) & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C06"), True) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(mydt4.Rows(k)("C13")) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & SqlInsert("0", True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert(cTA01))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0})", SqlInsert("0", True))
                        sb.AppendLine(Sqr)
                        xFldJ = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                        ' Companion myP0 row with cWHID and the already-scaled quantity. Its
                        ' values follow xFldJ's 14 columns in order.
                        Sqr = " insert into " & myP0 & "  (" & xFldJ & ") values ("
                        Sqr = Sqr & SqlInsert(cTxA01) & ","
                        Sqr = Sqr & SqlInsert(cTxA02) & ","
                        Sqr = Sqr & SqlInsert(intIRow, True) & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("DillCode") & "") & ","
                        Sqr = Sqr & SqlInsert(cWHID) & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert("") & ","
                        Sqr = Sqr & SqlInsert(dt40.Rows(j)("Qty"), True) & ","
                        Sqr = Sqr & String.Format("{0},", SqlInsert("0", True))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0},", SqlInsert(""))
                        Sqr = Sqr & String.Format("{0})", SqlInsert(""))
                        sb.AppendLine(Sqr)
                        ' Advanced after both rows of the pair are written.
                        intIRow = intIRow + 1
                    Next
                    dt40.Clear()
                    ' Reset so the next mydt4 row's GRIT Fill starts from an empty schema.
                    dt40.Reset()
                    ' Both branches advance intQ and set leUpData identically, so the header
                    ' numbering does not depend on which path was taken.
                    intQ = intQ + 1
                    leUpData = True
                End If
            End If
        Next
    End Sub

End Module
