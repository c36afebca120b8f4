' Adds the chosen service codes to a sale as new grid rows. SaleCodeAdd2 reads each service's name
' and price from TBA015 and its materials from TBA015ITEM, using one IN-list query each, then
' builds one row per code it finds. When setting PuC52 is "C" and a customer code is given,
' get_顧客身份多種定價_服務 first loads that customer's price rules into a table, and get_顧客服務定價 picks the
' rule for each service from it. Prices may then be divided by an exchange rate. The rows are
' inserted at the grid's current row, the table is re-sorted by C20, and a one-line summary is
' returned through lcd1.
Imports System.Windows.Forms
Imports DorroVia.LibBarCode
Imports DorroVia.invClass
Imports DorroVia.Fun_App
Imports ZXing

Imports SYRALIA
Imports System.Web.UI.WebControls
Imports ShopeeSDK

Partial Module Fun_AppSale


    ''' <summary>
    ''' Each non-blank code in aRet yields at most one row in mydt2, and codes not found in TBA015
    ''' are skipped silently. aRettime(i) gets the C20 value of the row built for aRet(i), so slots
    ''' for blank or unknown codes stay Nothing. DataGridView1 must have a current row, because its
    ''' index is the insert position.
    ''' </summary>
    Public Sub SaleCodeAdd2(ByRef aRet() As String, ByRef aRettime() As String, ByRef mydt2 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView,
            Optional ByRef lcd1 As String = "", Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal Emp As String = "", Optional ByVal bystr顧客代號 As String = "")
        Dim sql As String = ""
        Dim I As Integer

        Dim dtSer3 As New DataTable
        Dim dt15 As New DataTable

        Dim WR As DataRow
        Dim strin12 As String = ""
        Dim bps As String = ""
        Dim strLcd As String = ""

        Dim msg As String = ""

        Dim dt_s顧客專屬定價 As New DataTable
        ' ReDim makes aRettime one slot longer than aRet's last index and discards its previous
        ' contents.
        ReDim aRettime(aRet.Length)

        '先把所有傳進來的數值轉成[a01] in("01","02")這種方式
        For i = 0 To UBound(aRet)
            If aRet(i) Is Nothing = False AndAlso aRet(i).Trim <> "" Then
                If strin12.Trim = "" Then
                    ' Every code goes through SqlInsert before joining, and the same list feeds
                    ' the TBA015, TBA015ITEM and customer-price queries.
                    strin12 = strin12 + String.Format("{0}", SqlInsert(aRet(i), False))
                Else
                    strin12 = strin12 + String.Format(",{0}", SqlInsert(aRet(i), False))
                End If
            End If
        Next
        '只抓第一筆資料的其他設定
        If strin12.Length > 0 Then
            If PuC52 = "C" Then

                ' Customer rules are fetched once for all the codes here, so the per-code loop
                ' below only filters the in-memory table.
                If bystr顧客代號.Trim <> "" Then
                    '把這個父類 所有的顧客專屬價格抓出來
                    get_顧客身份多種定價_服務(bystr顧客代號, strin12, dt_s顧客專屬定價, msg)
                End If

            End If

            ' C02 is read twice, as EC02 and C02, so both start from the list price and are
            ' changed together below.
            sql = " select A01,C01,C02 as EC02,C02,C04 as kindid,C43 "
            sql = sql + " From TBA015 Where A01 in(" + strin12 + ")"

            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt15)
            '撈用料資料表
            sql = "  select a.A01,a.A02, b.C01 as A02Name "
            sql = sql + " from (TBA015ITEM a "
            sql = sql + " left join TBA011 b on a.A02=b.A01) "

            sql = sql + " Where a.A01 in (" + strin12 + ")"
            sql = sql + " order by a.A02"
            Dim dtBom As DataTable = AdoConn1.GetDataTable(AdoConn1, sql, msg)
            ' A non-empty msg becomes a raised error, which leaves the sub before any row is
            ' added.
            If msg <> "" Then
                Err.Description = msg
                Err.Raise(1)
            End If
            If dt15.Rows.Count > 0 Then

                For i = 0 To UBound(aRet)

                    If aRet(i) Is Nothing = False AndAlso aRet(i).Trim <> "" Then

                        dt15.DefaultView.RowFilter = "A01 = '" & aRet(i) & "'"

                        dtSer3 = dt15.DefaultView.ToTable
                        '20131021add 判斷 dt15不為0才做
                        If dtSer3.Rows.Count > 0 Then


                            If PuC52 = "C" Then
                                Dim dt15P16name As String = ""
                                ' A matching customer rule replaces both EC02 and C02, so the
                                ' customer price becomes both the row's list price and its selling
                                ' price.
                                If get_顧客服務定價(dt_s顧客專屬定價, aRet(i) & "", dtSer3.Rows(0)("C02") & "", dt15P16name) Then
                                    dtSer3.Rows(0)("EC02") = dt15P16name
                                    dtSer3.Rows(0)("C02") = dt15P16name
                                End If
                            End If
                            '依設定決定是否轉匯率
                            If bydec匯率 <> 1 Then
                                ' Both prices are divided by the rate and passed through RoundS
                                ' with PuC748; for example, 300 at rate 30 becomes 10.
                                dtSer3.Rows(0)("EC02") = RoundS(dtSer3.Rows(0)("EC02") / bydec匯率, PuC748)
                                dtSer3.Rows(0)("C02") = RoundS(dtSer3.Rows(0)("C02") / bydec匯率, PuC748)

                            End If
                            '產生一筆資料
                            WR = mydt2.NewRow
                            WR("G1D") = "DL"
                            WR("C01") = dtSer3.Rows(0)("A01").ToString.Trim
                            WR("C01Name") = dtSer3.Rows(0)("C01")
                            WR("C02") = dtSer3.Rows(0)("EC02")
                            WR("C03") = dtSer3.Rows(0)("C02")
                            ' C07 is the selling price as a percentage of EC02, with the ratio
                            ' rounded to two places first; for example, 150 against 200 gives
                            ' 0.75, which becomes 75. Both columns receive the same value above,
                            ' so this yields 100 whenever EC02 is positive. A zero or negative
                            ' EC02 gives 0 and avoids the division.
                            If CDbl(dtSer3.Rows(0)("EC02")) > 0 Then
                                WR("C07") = RoundS(dtSer3.Rows(0)("C02") / dtSer3.Rows(0)("EC02"), 2) * 100
                            Else
                                WR("C07") = 0
                            End If

                            WR("C09") = ""
                            WR("C10") = ""
                            WR("C15") = ""
                            WR("C17") = ""
                            '員工20140528改...相關用法是有可能會在combbox帶出員工預設時段1或2，因此不能光用CurrentRow來判斷
                            If PuC327 = "C" Then
                                WR("C04") = ""
                                WR("C04Name") = ""
                            ElseIf PuC327 = "A" Then
                                'combo值
                                WR("C04") = ComboC05.SelectedValue & ""
                                WR("C04Name") = ComboC05.Text & ""
                            Else
                                'combo重抓
                                If Emp = "" Then
                                    WR("C04") = ComboC05.SelectedValue & ""
                                    WR("C04Name") = ComboC05.Text & ""
                                Else
                                    WR("C04") = Emp.Split("|"c)(0) & ""
                                    WR("C04Name") = Emp.Split("|"c)(1) & ""
                                End If
                            End If

                            WR("C18") = ""
                            WR("C19") = ""
                            ' C20 comes from ctime4 with the code's 1-based position, and it is
                            ' the key for the final sort.
                            WR("C20") = ctime4(i + 1, "")
                            aRettime(i) = WR("C20")
                            WR("C21") = 0
                            WR("C22") = 1
                            WR("C23") = 0
                            WR("A03") = 0

                            bps = aRet(i).Trim
                            ' Materials for this code are picked from dtBom by exact match on the
                            ' trimmed code.
                            Dim linq As EnumerableRowCollection(Of DataRow) = From x2 As DataRow In dtBom Where x2.Field(Of String)("A01") = bps

                            If linq.Count > 0 Then
                                Dim strA15005 As String = ""
                                Dim ss1 As Integer = 1
                                For Each dr1 As DataRow In linq
                                    ' Each material becomes a "【用料】" line, and no newline follows
                                    ' the last one, so two materials give two lines with no
                                    ' trailing break.
                                    strA15005 += "【用料】" & dr1("A02Name").ToString.Trim
                                    If ss1 <> linq.Count Then strA15005 += vbNewLine
                                    ss1 += 1
                                Next
                                ' The material list is always built but is kept only when PuC778
                                ' is "A".
                                If PuC778 = "A" Then
                                    WR("G1Flag") = strA15005
                                Else
                                    WR("G1Flag") = ""
                                End If
                            Else
                                WR("G1Flag") = ""
                            End If


                            ' The value is written only when IndexOf finds the column above
                            ' position 0; a missing column returns -1 and is skipped.
                            If mydt2.Columns.IndexOf("DefAmt") > 0 Then WR("DefAmt") = dtSer3.Rows(0)("EC02")
                            If mydt2.Columns.IndexOf("kindid") > 0 Then WR("kindid") = dtSer3.Rows(0)("kindid")
                            WR("C43") = pub_點選用料
                            If mydt2.Columns.IndexOf("DisType") > 0 Then
                                WR("DisType") = ""
                                WR("DisCode") = ""
                                WR("DisDelID") = ""
                                WR("DedPoint") = 0
                            End If

                            ' With one code, the summary is the name and price. With several, it
                            ' is the name and the length of aRet, so five codes give "...共5筆".
                            ' Each added row overwrites the summary, so it shows the last added
                            ' row's name.
                            If UBound(aRet) = 0 Then
                                strLcd = WR("C01Name") & " $" & FormatRound(WR("C03"), False, False)
                            Else
                                strLcd = WR("C01Name") & "...共" & ((UBound(aRet) + 1).ToString) & "筆"
                            End If
                            ' Every row goes in at the same current-row index, so later codes land
                            ' above earlier ones until the sort below.
                            mydt2.Rows.InsertAt(WR, DataGridView1.CurrentRow.Index)
                        End If

                        dtSer3.Clear()
                    End If
                Next

            End If
        End If

        '最後排序
        set_salegrid_first(mydt2, DataGridView1, "C20")

        dt15.Dispose()
        dtSer3.Dispose()
        ' lcd1 keeps its incoming value when no row was added.
        If strLcd <> "" Then
            lcd1 = strLcd
        End If
    End Sub
    ''' <summary>
    ''' Looks up the customer's identity (C42 in TBA037), then loads that identity's price rules for
    ''' the given services. Rules of type C match through the service's kind (TBA015.C04) and carry
    ''' the bracketed kind name in ps1. Rules of type D match the service code directly. refdt is
    ''' cleared first, so after a failure the caller sees an empty table and no customer price
    ''' applies; the error text goes to referrmsg and the function returns False.
    ''' </summary>
    Private Function get_顧客身份多種定價_服務(ByVal by_s顧客代號 As String, ByVal by_s服務代號in_sql As String,
                                               ByRef refdt As DataTable, ByRef referrmsg As String) As Boolean
        Dim sql As String = ""
        Dim s顧客身份 As String = ""

        refdt.Clear() '先清
        referrmsg = ""
        Try
            sql = " select C42 from TBA037"
            sql = sql + $" where A01={SqlInsert(by_s顧客代號, False)}"
            s顧客身份 = AdoConn1.GetData(AdoConn1, sql, False)
            sql = "select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'['+d.c01+']' as ps1 " &
            "from ((TBA011Pr a inner join TBA015 b on a.a02 = b.c04) inner join TBA011PrTy c on a.a01 = c.a01) inner join TBA014 d on b.c04 = d.a01 where a.a01=" & SqlInsert(s顧客身份, False) & " and a.a03 ='C' and b.a01 in (" & by_s服務代號in_sql & ") " &
            "union select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'' as ps1 " &
            "from (TBA011Pr a inner join TBA015 b on a.a02 = b.a01) inner join TBA011PrTy c on a.a01 = c.a01 where a.a01=" & SqlInsert(s顧客身份, False) & " and a.a03 ='D' and b.a01 in (" & by_s服務代號in_sql & ")"
            refdt = AdoConn1.GetDataTable(AdoConn1, sql, referrmsg)
            If referrmsg.Trim <> "" Then
                Err.Description = referrmsg
                Err.Raise(1)
            End If
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns True and fills ref_s顧客定價 when tboff holds a rule for the service; otherwise it
    ''' returns False and leaves the result empty.
    ''' </summary>
    Private Function get_顧客服務定價(ByRef tboff As DataTable, ByVal by_sServecode As String, ByVal by_服務原價 As String, ByRef ref_s顧客定價 As String) As Boolean
        ref_s顧客定價 = ""
        by_sServecode = Trim(by_sServecode)
        by_服務原價 = CDBL_X(by_服務原價)


        If tboff.Rows.Count <= 0 Then Return False
        Try
            tboff.DefaultView.RowFilter = "A01='" & by_sServecode & "'"
            ' Sorting A03 descending puts a service-specific D rule ahead of a kind-wide C rule,
            ' so the first row wins.
            tboff.DefaultView.Sort = "A03 desc  " '設定排列的欄位
            If tboff.DefaultView.Count <> 0 Then
                '存在
                If tboff.DefaultView(0)("類別").ToString = "A" Then
                    ref_s顧客定價 = RoundS(CDBL_X(by_服務原價) * CDBL_X(CDbl(tboff.DefaultView(0)("數據").ToString) / 100), intRound)
                    ' Clearing the filter lets the next call filter the same shared table from
                    ' scratch.
                    tboff.DefaultView.RowFilter = ""
                    Return True
                Else
                    ref_s顧客定價 = CDBL_X(tboff.DefaultView(0)("數據").ToString)
                    tboff.DefaultView.RowFilter = ""
                    Return True
                End If

            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

End Module
