' Expands each sales row in mydt4 into SQL insert statements. Each row gets one row in the GR temp
' table. It also gets one row per component of the item's assembly in TBA011GRSA (TBB010 temp
' table) and in TBA011GRIT (TBB011 temp table and the base TBB011 GS table). Only the TBA011
' lookups run against the database, through the shared AdoConn1 command and adapter; every insert
' is appended to the caller's StringBuilder for the caller to run. Component quantities are scaled
' by the row's C02. Component amounts are either per-unit values times C02, when the header C09
' equals C04 divided by C02, or shares of C04 split in proportion to C09, with the rounding
' remainder put on the last component. Row sequence numbers continue through the ByRef counters
' intSRow and intIRow, so consecutive calls keep numbering where the previous one stopped.
Imports System.Data.SqlClient
Imports EzTooL.Fun_Days
Imports System.Text
Imports System.Data
Partial Module Fun_App5


    ''' <summary>
    ''' cTxA01 and cTxA02 are the first two values of every generated row, and cWHID is written only
    ''' into the base-table rows. leUpData is set to True once any mydt4 row produces statements and
    ''' is never set back to False here, so the caller must initialise it. mydt4 is only read, while
    ''' mydt1 and mydt2 are working tables whose Qty and Amt may be rewritten in place before being
    ''' inserted.
    ''' </summary>
    Public Sub OrderIn_DtillUpdate_mydt4_ALL_銷售用(ByVal cTxA01 As String, ByVal cTxA02 As String, ByVal cWHID As String, ByVal cTableGS As String, ByVal cTableGR As String, ByVal cTable10 As String, ByVal cTable11 As String, ByRef leUpData As Boolean, ByRef intSRow As Integer, ByRef intIRow As Integer, ByRef mydt4 As DataTable, ByRef sb As StringBuilder)
        ' iSS numbers the GR temp rows written by this call and restarts at 1 on every call,
        ' independent of the counters the caller passes in.
        Dim iSS As Integer = 1
        Dim cchkSql As String
        Dim mydt1 As New DataTable
        Dim mydt2 As New DataTable
        Dim mydt3 As New DataTable
        ' Each name is a base table plus a caller-supplied suffix; the Temp names are the insert
        ' targets, while the base names are given to LangTBHand so each insert uses the base
        ' table's column list.
        Dim cTABLE_NAME1 As String = "TBB011" & cTableGS
        Dim cTABLE_NAME2 As String = "TBB011" & cTableGR
        Dim cTABLE_NAME3 As String = "TBB011" & cTable11
        Dim cTABLE_NAME4 As String = "TBB010" & cTable10
        ' cTABLE_NAME5 is not a Temp name: TBA011GRIT components are also written straight into
        ' this base table, with an explicit column list.
        Dim cTABLE_NAME5 As String = "TBB011" & cTableGS
        Dim cTABLE_NAME6 As String = "TBB011" & cTableGR & "Temp"
        Dim cTABLE_NAME7 As String = "TBB011" & cTable11 & "Temp"
        Dim cTABLE_NAME8 As String = "TBB010" & cTable10 & "Temp"
        ' _LastCash2 holds C02 as the multiplier for component quantities, _LastCash1 the header
        ' C09, _C04 the row's C04 used as the total amount to divide or split, and _C05 the row's
        ' C05, copied into each component temp row.
        Dim _LastCash2 As Double
        Dim _LastAmt As Double
        Dim _C01 As String
        Dim _C04 As String
        Dim _C05 As String
        Dim _LastCash1 As String
        Dim xColumn As String

        iSS = 1
        ' For each accepted row the GR statement is appended first, then its TBB010 component
        ' statements, then its TBB011 component statements, so sb keeps each item's statements
        ' together.
        For i = 0 To mydt4.Rows.Count - 1

            ' A row contributes only when C01 is non-blank and C02 is numeric and greater than
            ' zero; for example, a C02 of "0", "-1" or "abc" produces no statements and uses no
            ' iSS number.
            If Trim(mydt4.Rows(i)("C01") & "") <> "" Then '
                If IsNumeric(mydt4.Rows(i)("C02") & "") = True Then '金額
                    If Convert.ToDouble(mydt4.Rows(i)("C02") & "") > 0 Then '金額
                        ' The value list is positional and must keep the order and count of the
                        ' column list LangTBHand returns for the base GR table; inserting or
                        ' moving a value shifts every later column.
                        cchkSql = " insert into " & Ft_TableTemp(cTABLE_NAME6) & " (" & LangTBHand(cTABLE_NAME2) & ") values ("
                        cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                        cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                        ' iSS is this GR row's item number: the first accepted row gets 1, the
                        ' second 2, and so on.
                        cchkSql += String.Format("{0},", SqlInsert(iSS, 1))
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C01") & "")) '庫存品號
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C02") & "", 1))
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C03") & "", 1))
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C04") & "", 1))
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C05") & ""))
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C06") & "", 1))
                        cchkSql += String.Format("{0},", SqlInsert("")) '庫別條碼
                        cchkSql += String.Format("{0},", SqlInsert("")) '庫位
                        cchkSql += String.Format("{0},", SqlInsert("")) '保稅 
                        cchkSql += String.Format("{0},", SqlInsert("")) '備註
                        ' C13 goes into the GR row and into every component row generated below,
                        ' so all rows of one item carry the same value.
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C13") & "")) '取貨單號
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '折扣率
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '金額
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '數量
                        ' C01 is written a second time here, into the column the existing comment
                        ' labels as the original item number.
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C01") & "")) '原庫存品號
                        cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C18") & "")) '產地
                        cchkSql += String.Format("{0},", SqlInsert("")) '型號
                        cchkSql += String.Format("{0},", SqlInsert("")) '係數
                        cchkSql += String.Format("{0},", SqlInsert("")) '比值
                        cchkSql += String.Format("{0},", SqlInsert("")) '單號
                        cchkSql += String.Format("{0},", SqlInsert(""))
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '已出貨數
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '已交貨數
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '金額
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '已拋轉採退數
                        cchkSql += String.Format("{0},", SqlInsert("0", True)) '已取貨數
                        cchkSql += String.Format("{0})", SqlInsert("0", True)) '已發票折讓數
                        ' The GR row is appended before the components are looked up, so it is
                        ' written even when the item has no components.
                        sb.AppendLine(cchkSql)

                        '自組庫存的時候,查TBA011單頭的產品多少錢 / 單頭的數量
                        _C01 = mydt4.Rows(i)("C01") & "" '庫存品號
                        ' C02 has already passed the numeric and greater-than-zero checks, so
                        ' dividing by _LastCash2 below cannot divide by zero.
                        _LastCash2 = Convert.ToDouble(mydt4.Rows(i)("C02") & "") '數量
                        _C04 = mydt4.Rows(i)("C04") & ""  '幣別
                        _C05 = mydt4.Rows(i)("C05")  '匯率

                        ' Fetches the item's TBA011 header; only C09 is used, and it decides which
                        ' of the two amount calculations below applies.
                        cchkSql = " select C01,C09 from TBA011 where 1=1 "
                        cchkSql += String.Format(" and A01={0}", SqlInsert(_C01))
                        '---TBA011單頭--
                        AdoConn1.objCmd.CommandText = cchkSql
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        ' Rows(0) is read right after this Fill, so the item must have a TBA011
                        ' row; if several match, only the first is used.
                        AdoConn1.objAdapt.Fill(mydt3)

                        ' A non-numeric or null C09 is treated as 0, which leads to the zero-C09
                        ' split below whenever the equality test fails.
                        If IsNumeric(mydt3.Rows(0)("C09")) = False Then
                            _LastCash1 = "0"
                        Else
                            _LastCash1 = mydt3.Rows(0)("C09")
                        End If

                        ' A non-numeric C04 is treated as 0 so the CDbl calls below do not fail;
                        ' with C04 = 0 and a non-zero C09, the split path gives every component an
                        ' amount of 0.
                        If IsNumeric(_C04) = False Then
                            _C04 = "0"
                        End If

                        ' mydt3 is emptied before the next row's Fill, because Fill adds to the
                        ' rows already there and Rows(0) would otherwise keep returning the first
                        ' item's header.
                        mydt3.Clear()

                        '20230821  =0 
                        If CDBL_X(_LastCash1) = CDbl(_C04) / _LastCash2 Then
                            ' Runs when C09 equals C04 divided by C02, for example C09 = 50 with
                            ' C04 = 100 and C02 = 2. Each component's stored Amt and Qty are then
                            ' treated as per-unit values and multiplied by C02. Only headers with
                            ' C51 = 'Y' return components, so an item without that flag adds just
                            ' its GR row.
                            cchkSql = " Select b.A01 as Code,b.C01 as DillCode,"
                            cchkSql += " b.C02 as Qty,b.C03 as QAmt ,b.C04 as Amt "
                            cchkSql += " from TBA011 a "
                            cchkSql += " inner join TBA011GRSA b on a.A01=b.A01 "
                            cchkSql += " where a.C51='Y'"
                            cchkSql += String.Format(" and a.A01={0}", SqlInsert(_C01))
                            '----自組品單身的組成---
                            AdoConn1.objCmd.CommandText = cchkSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(mydt1)

                            For j = 0 To mydt1.Rows.Count - 1
                                cchkSql = " insert into " & Ft_TableTemp(cTABLE_NAME8) & " (" & LangTBHand(cTABLE_NAME4) & " ) values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                ' intSRow numbers the TBB010 component rows and is advanced after
                                ' each one, so numbering continues across mydt4 rows and, being
                                ' ByRef, across calls.
                                cchkSql += String.Format("{0},", SqlInsert(intSRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("DillCode") & ""))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("QAmt") & "", 1))
                                ' A component Amt of 20 with C02 = 2 is written as 40, passed
                                ' through RoundS with intRound places.
                                cchkSql += String.Format("{0},", SqlInsert(RoundS(mydt1.Rows(j)("Amt") * _LastCash2, intRound), 1))
                                cchkSql += String.Format("{0},", SqlInsert(_C05))  '匯率
                                cchkSql += String.Format("{0},", SqlInsert(""))  '保稅
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C06"), 1))
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫別
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫位 
                                cchkSql += String.Format("{0},", SqlInsert("")) '批號
                                cchkSql += String.Format("{0},", SqlInsert("")) '保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫存品號
                                cchkSql += String.Format("{0},", SqlInsert("")) '產地
                                cchkSql += String.Format("{0},", SqlInsert("")) '型號
                                cchkSql += String.Format("{0},", SqlInsert("")) '單號
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C13") & "")) '取貨單號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '折扣率
                                ' Quantity is the component Qty times C02; for example, 3 per set
                                ' with C02 = 2 gives 6.
                                cchkSql += String.Format("{0},", SqlInsert(RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                ' The parent item code is stored on each component row, linking it
                                ' back to the GR row of the same item.
                                cchkSql += String.Format("{0},", SqlInsert(_C01))  '單頭庫存品號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '項次
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                cchkSql += String.Format("{0})", SqlInsert(""))
                                intSRow += 1
                                sb.AppendLine(cchkSql)
                            Next

                            mydt1.Clear()
                            ' Reset also drops the columns, so the next Fill builds mydt1 from the
                            ' TBA011GRIT query's own result.
                            mydt1.Reset()


                            '20230601 ==

                            cchkSql = " Select b.A01 as Code,b.C01 as DillCode,"
                            cchkSql += "b.C02 as Qty,b.C03 as QAmt,b.C04 as Amt "
                            cchkSql += " from TBA011 a"
                            cchkSql += " inner join TBA011GRIT b on a.A01=b.A01 "
                            cchkSql += " where a.C51='Y'"
                            cchkSql += String.Format(" and a.A01={0}", SqlInsert(_C01))
                            '----自組品副件---
                            AdoConn1.objCmd.CommandText = cchkSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(mydt1)

                            For j = 0 To mydt1.Rows.Count - 1
                                cchkSql = " insert into " & Ft_TableTemp(cTABLE_NAME7) & " (" & LangTBHand(cTABLE_NAME3) & " ) values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                ' The same intIRow value goes into this temp row and into the
                                ' base-table row below, pairing them; it is advanced only after
                                ' both are appended.
                                cchkSql += String.Format("{0},", SqlInsert(intIRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("DillCode") & ""))
                                ' Qty and Amt are scaled by C02 as in the TBB010 rows, while QAmt
                                ' is copied unscaled.
                                cchkSql += String.Format("{0},", SqlInsert(RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("QAmt"), 1))
                                cchkSql += String.Format("{0},", SqlInsert(RoundS(mydt1.Rows(j)("Amt") * _LastCash2, intRound), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert(_C05)) '匯率
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C06"), 1)) '保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫別
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫位 
                                cchkSql += String.Format("{0},", SqlInsert("")) '批號
                                cchkSql += String.Format("{0},", SqlInsert("")) '原保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '原庫存品號
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C13"))) '取貨單號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '項次
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已出貨數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已交貨數
                                cchkSql += String.Format("{0},", SqlInsert(_C01)) '單頭庫存品號
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉出貨單數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉交貨單數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉取貨單數金額
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉取貨單數實退
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '上手或通路費用
                                cchkSql += String.Format("{0})", SqlInsert("0", 1)) '已轉磅跟單數
                                sb.AppendLine(cchkSql)

                                ' Targets the base table with an explicit column list. A01 and A02
                                ' get the keys, A03 the shared intIRow, C01 the component code and
                                ' C02 the warehouse cWHID. C07 gets the scaled quantity, C08 is
                                ' set to 0, and the rest stay blank.
                                xColumn = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                cchkSql = " insert into " & cTABLE_NAME5 & "  (" & xColumn & ") values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                cchkSql += String.Format("{0},", SqlInsert(intIRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("DillCode") & ""))
                                cchkSql += String.Format("{0},", SqlInsert(cWHID))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert("0", 1))
                                cchkSql += String.Format("{0},", SqlInsert("")) '結轉
                                cchkSql += String.Format("{0},", SqlInsert("")) '結轉
                                cchkSql += String.Format("{0})", SqlInsert("")) '結轉
                                sb.AppendLine(cchkSql)

                                intIRow += 1
                            Next
                            mydt1.Clear()
                            mydt1.Reset()

                            ' iSS advances only for rows that reached this point, so GR item
                            ' numbers stay consecutive even when rows are skipped.
                            iSS += 1

                            leUpData = True

                        Else
                            '---其他組件的幣別=商品的幣別，就用分攤的方式
                            _LastAmt = 0
                            ' _rAmount is a component's share of C09 and _LastAmt1 its rounded
                            ' share of C04; _LastAmt starts at the whole C04 and is drawn down so
                            ' the component amounts add up to exactly C04.
                            Dim _rAmount As Double = 0
                            Dim _LastAmt1 As Double = 0
                            _LastAmt = CDbl(_C04)


                            ' Both component sets are loaded before any amount is computed,
                            ' because the leftover of C04 flows from the TBA011GRSA rows into the
                            ' TBA011GRIT rows.
                            cchkSql = " Select b.A01 as Code,b.C01 as DillCode,"
                            cchkSql += " b.C02 as Qty,"
                            cchkSql += " b.C03 as QAmt,"
                            cchkSql += " b.C04 as Amt "
                            cchkSql += " from TBA011 a "
                            cchkSql += " inner join TBA011GRSA b on a.A01=b.A01 "
                            cchkSql += " where a.C51='Y'"
                            cchkSql += String.Format(" and a.A01={0}", SqlInsert(_C01))
                            AdoConn1.objCmd.CommandText = cchkSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(mydt1)

                            cchkSql = " Select b.A01 as Code,b.C01 as DillCode,"
                            cchkSql += " b.C02 as Qty,"
                            cchkSql += " b.C03 as QAmt,"
                            cchkSql += " b.C04 as Amt "
                            cchkSql += " from TBA011 a"
                            cchkSql += " inner join TBA011GRIT b on a.A01=b.A01 "
                            cchkSql += " where a.C51='Y'"
                            cchkSql += String.Format(" and a.A01={0}", SqlInsert(_C01))
                            AdoConn1.objCmd.CommandText = cchkSql
                            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                            AdoConn1.objAdapt.Fill(mydt2)

                            '在換算出個數量、金額
                            If CDbl(_LastCash1) = 0 Then
                                ' With C09 = 0 there is no basis for proportions, so the whole C04
                                ' goes to the first TBA011GRIT row and later ones get 0; with C04
                                ' = 100 and two such rows, they get 100 and 0. Quantities are
                                ' still scaled by C02.
                                For j = 0 To mydt2.Rows.Count - 1
                                    If _LastAmt = 0 Then
                                        mydt2.Rows(j)("Amt") = 0
                                        mydt2.Rows(j)("Qty") = RoundS(mydt2.Rows(j)("Qty") * _LastCash2, intRound)
                                    Else
                                        mydt2.Rows(j)("Amt") = _LastAmt
                                        _LastAmt = 0
                                        mydt2.Rows(j)("Qty") = RoundS(mydt2.Rows(j)("Qty") * _LastCash2, intRound)
                                    End If
                                Next

                                '自組庫存的時候--單頭選擇對應的單價,對應的數量,直接計算金額
                                For j = 0 To mydt1.Rows.Count - 1
                                    ' _LastAmt is already 0 here whenever mydt2 had a row, so
                                    ' these components get 0; only when there are no TBA011GRIT
                                    ' rows does the first TBA011GRSA row receive C04.
                                    If _LastAmt = 0 Then
                                        mydt1.Rows(j)("Amt") = 0
                                        mydt1.Rows(j)("Qty") = RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound)
                                    Else
                                        mydt1.Rows(j)("Amt") = _LastAmt
                                        _LastAmt = 0
                                        mydt1.Rows(j)("Qty") = RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound)
                                    End If
                                Next
                            Else
                                '比例=個別金額除以總金額 * 現金要給的 * 數量
                                For j = 0 To mydt1.Rows.Count - 1
                                    ' Each share is the component's Amt over C09, applied to C04
                                    ' and rounded with RoundS to 0 places. For example, C09 = 30,
                                    ' C04 = 100 and three components of Amt 10 give 100 × 10/30 =
                                    ' 33.33, stored as 33.
                                    _rAmount = mydt1.Rows(j)("Amt") / _LastCash1
                                    _LastAmt1 = RoundS(CDbl(_C04) * _rAmount, 0)
                                    mydt1.Rows(j)("Amt") = _LastAmt1
                                    mydt1.Rows(j)("Qty") = RoundS(mydt1.Rows(j)("Qty") * _LastCash2, intRound)
                                Next
                                For j = 0 To mydt2.Rows.Count - 1
                                    _rAmount = mydt2.Rows(j)("Amt") / _LastCash1
                                    _LastAmt1 = RoundS(CDbl(_C04) * _rAmount, 0)
                                    mydt2.Rows(j)("Amt") = _LastAmt1
                                    mydt2.Rows(j)("Qty") = RoundS(mydt2.Rows(j)("Qty") * _LastCash2, intRound)
                                Next
                                ' This pass subtracts each assigned amount from C04, except for
                                ' the final component, which takes whatever is left, so rounding
                                ' differences land on one row. In the example, 100 − 33 − 33
                                ' leaves 34, giving 33 + 33 + 34 = 100.
                                For j = 0 To mydt1.Rows.Count - 1
                                    If mydt1.Rows.Count - 1 = j Then
                                        ' With no TBA011GRIT rows, the last TBA011GRSA row is the
                                        ' final component and takes the remainder; otherwise its
                                        ' amount is subtracted and the remainder passes on.
                                        If mydt2.Rows.Count = 0 Then
                                            mydt1.Rows(j)("Amt") = _LastAmt
                                            _LastAmt = 0
                                        Else
                                            _LastAmt = _LastAmt - CDbl(mydt1.Rows(j)("Amt"))
                                        End If
                                    Else
                                        _LastAmt = _LastAmt - CDbl(mydt1.Rows(j)("Amt"))
                                    End If
                                Next
                                ' The last TBA011GRIT row replaces its proportional amount with
                                ' the remainder, so it can differ from its rounded share by the
                                ' accumulated rounding.
                                For j = 0 To mydt2.Rows.Count - 1
                                    If mydt2.Rows.Count - 1 = j Then
                                        mydt2.Rows(j)("Amt") = _LastAmt
                                        _LastAmt = 0
                                    Else
                                        _LastAmt = _LastAmt - CDbl(mydt2.Rows(j)("Amt"))
                                    End If
                                Next
                            End If


                            ' Writes the TBA011GRSA components with their split amounts to the
                            ' TBB010 temp table, in the same positional layout as the other
                            ' branch, continuing intSRow.
                            For j = 0 To mydt1.Rows.Count - 1
                                cchkSql = " insert into " & Ft_TableTemp(cTABLE_NAME8) & " (" & LangTBHand(cTABLE_NAME4) & " ) values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                cchkSql += String.Format("{0},", SqlInsert(intSRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("DillCode") & ""))
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("QAmt") & "", 1))
                                ' Amt and Qty are the values rewritten above, so Amt is a share of
                                ' C04 and is not multiplied by C02 again.
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("Amt"), 1))
                                cchkSql += String.Format("{0},", SqlInsert(_C05))  '匯率
                                cchkSql += String.Format("{0},", SqlInsert(""))  '保稅
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C06"), 1))
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫別
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫位 
                                cchkSql += String.Format("{0},", SqlInsert("")) '批號
                                cchkSql += String.Format("{0},", SqlInsert("")) '保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫存品號
                                cchkSql += String.Format("{0},", SqlInsert("")) '產地
                                cchkSql += String.Format("{0},", SqlInsert("")) '型號
                                cchkSql += String.Format("{0},", SqlInsert("")) '單號
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C13") & "")) '取貨單號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '折扣率
                                cchkSql += String.Format("{0},", SqlInsert(mydt1.Rows(j)("Qty"), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                cchkSql += String.Format("{0},", SqlInsert(_C01))  '單頭庫存品號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '項次
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '金額
                                cchkSql += String.Format("{0})", SqlInsert(""))
                                intSRow += 1
                                sb.AppendLine(cchkSql)
                            Next

                            ' mydt1 is reset only after its rows are written, because the split
                            ' needed both tables loaded at the same time.
                            mydt1.Clear()
                            mydt1.Reset()

                            ' TBA011GRIT components go to both the TBB011 temp table and the base
                            ' table, sharing one intIRow value per component as in the other
                            ' branch.
                            For j = 0 To mydt2.Rows.Count - 1
                                cchkSql = " insert into " & Ft_TableTemp(cTABLE_NAME7) & " (" & LangTBHand(cTABLE_NAME3) & " ) values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                cchkSql += String.Format("{0},", SqlInsert(intIRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("DillCode") & ""))
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("Qty"), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("QAmt"), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("Amt"), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert(_C05)) '匯率
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C06"), 1)) '保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫別
                                cchkSql += String.Format("{0},", SqlInsert("")) '庫位 
                                cchkSql += String.Format("{0},", SqlInsert("")) '批號
                                cchkSql += String.Format("{0},", SqlInsert("")) '原保稅
                                cchkSql += String.Format("{0},", SqlInsert("")) '原庫存品號
                                cchkSql += String.Format("{0},", SqlInsert(mydt4.Rows(i)("C13"))) '取貨單號
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '項次
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已出貨數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已交貨數
                                cchkSql += String.Format("{0},", SqlInsert(_C01)) '單頭庫存品號
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉出貨單數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉交貨單數
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉取貨單數金額
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '已轉取貨單數實退
                                cchkSql += String.Format("{0},", SqlInsert("0", 1)) '上手或通路費用
                                cchkSql += String.Format("{0})", SqlInsert("0", 1)) '已轉磅跟單數
                                sb.AppendLine(cchkSql)

                                '自組庫存 實際寫入TBB011
                                '若是自組庫存,把TBB011給產生了
                                xColumn = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                ' The base-table row uses the same explicit columns as before and
                                ' carries only the scaled quantity, not the split amount.
                                cchkSql = " insert into " & cTABLE_NAME5 & "  (" & xColumn & ") values ("
                                cchkSql += String.Format("{0},", SqlInsert(cTxA01))
                                cchkSql += String.Format("{0},", SqlInsert(cTxA02))
                                cchkSql += String.Format("{0},", SqlInsert(intIRow, 1))
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("DillCode") & ""))
                                cchkSql += String.Format("{0},", SqlInsert(cWHID))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(""))
                                cchkSql += String.Format("{0},", SqlInsert(mydt2.Rows(j)("Qty"), 1)) '數量
                                cchkSql += String.Format("{0},", SqlInsert("0", 1))
                                cchkSql += String.Format("{0},", SqlInsert("")) '結轉
                                cchkSql += String.Format("{0},", SqlInsert("")) '結轉
                                cchkSql += String.Format("{0})", SqlInsert("")) '結轉
                                sb.AppendLine(cchkSql)

                                intIRow += 1
                            Next
                            ' mydt2 is filled only in this branch, so clearing it here leaves it
                            ' empty for the next mydt4 row.
                            mydt2.Clear()
                            mydt2.Reset()

                            iSS += 1

                            ' leUpData tells the caller that sb now holds statements to run; rows
                            ' filtered out above leave it unchanged.
                            leUpData = True
                        End If
                    End If
                End If


            End If
        Next




    End Sub

End Module
