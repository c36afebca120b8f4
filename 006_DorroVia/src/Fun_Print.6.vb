' Builds the print data for a convenience-store shipping slip. printtax_PDF出貨單 appends untaxed,
' tax and taxed-total rows to a caller's table. Prn出貨單PDF_蝦皮API reads one order's master row, its
' item lines and its bundle components from the database, then fills a header string, header
' lines, item rows and one page-footer row. The caller must create those DataTables with their
' columns beforehand. Module-level PuC switches decide which texts and columns appear. pri_光貿帳號
' supplies the invoice account that goes into the footer QR text.
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec
Imports SYRALIA
Imports System.Text
Partial Module Fun_Print
    ''' <summary>超商出貨單標籤紙</summary>
    Public Function printtax_PDF出貨單(ByVal RTN As Boolean, ByVal Txttax1 As String, ByVal Txttax2 As String, ByVal Txttax3 As String, ByRef sdtprn As DataTable) As Boolean
        Try
            ' Rows are added only when PuC19 is "A" and PuC269 is not "D". Otherwise sdtprn is
            ' left untouched and the function still returns True. sdtprn must already have "text"
            ' and "value" columns.
            If PuC19 = "A" AndAlso PuC269 <> "D" Then
                If RTN = True Then
                    Dim drprnline As DataRow = sdtprn.NewRow
                    drprnline("text") = "未稅"
                    ' Each amount goes through FormatRound with prn_hdot as its second argument.
                    ' Any exception, such as a missing column, makes the function return False,
                    ' and rows added before the failure stay in sdtprn.
                    drprnline("value") = FormatRound(Txttax1, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                    drprnline = sdtprn.NewRow
                    drprnline("text") = "稅"
                    drprnline("value") = FormatRound(Txttax2, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                    drprnline = sdtprn.NewRow
                    drprnline("text") = "含稅"
                    drprnline("value") = FormatRound(Txttax3, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                Else
                    Dim drprnline As DataRow = sdtprn.NewRow
                    drprnline("text") = "未稅"
                    drprnline("value") = FormatRound(Txttax1, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                    drprnline = sdtprn.NewRow
                    drprnline("text") = "稅"
                    drprnline("value") = FormatRound(Txttax2, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                    drprnline = sdtprn.NewRow
                    drprnline("text") = "含稅"
                    drprnline("value") = FormatRound(Txttax3, prn_hdot, False)
                    sdtprn.Rows.Add(drprnline)
                End If

            End If
        Catch ex As Exception
            ' A False result means sdtprn may hold zero, one or two of the three rows.
            Return False
        End Try
        Return True
    End Function
    ''' <summary>超商出貨單_蝦皮產生PDF</summary>
    ''' <param name="by_s訂單單號"></param> 
    ''' <remarks>不處理併單取其他訂單的範例</remarks>
    Public Function Prn出貨單PDF_蝦皮API(ByVal by_s訂單單號 As String _
                               , ByRef ref_sprn表頭 As String, ByRef refdt_header As DataTable, ByRef refdt_item As DataTable, ByRef refdt_PageFooter As DataTable _
                               , ByRef referrmsg As String _
                               ) As Boolean

        Dim errsMsg As String = ""
        Dim s_READSQL As String = ""
        Dim strExc1 As New Text.StringBuilder
        ' The outputs are reset first, so a failed call leaves them cleared or partly filled.
        ' Errors travel through Err.Description and are copied into referrmsg by the outer Catch.
        refdt_header.Clear()
        refdt_item.Clear()
        refdt_PageFooter.Clear()
        ref_sprn表頭 = ""
        referrmsg = ""
        Dim s_出貨據點庫別 As String = ""
        Dim s_架位出貨據點庫別 As String = ""
        Dim dt_master As New DataTable
        Dim dt_body As New DataTable
        Dim dt_bodyGR As New DataTable
        Dim s_output As String = ""
        Try

            ' The master query joins the order (TBB009L) to its sales document through C33, to the
            ' shipping method, to the customer and to the location. It reads money fields,
            ' remarks, the platform order number and the API flag. Quotes in the order number are
            ' doubled so it stays one SQL literal.
            s_READSQL = " Select"
            s_READSQL &= " a.A01 as 單號, a.C01 As 訂單日期, a.C02 As 訂單時間, a.C10 as 商品金額"
            s_READSQL &= " ,a.C31 As 未稅額,a.C32 As 稅額,a.C15 as 訂單小計"
            s_READSQL &= " ,a.C36 as 運費,a.C35 as 折扣金額"
            s_READSQL &= " ,b.C01 As 出貨日,b.C02 As 出貨時間"
            s_READSQL &= " ,c.C01 as 貨運方式,a.C49 as 訂購人,a.C60 as 貨運單號"
            s_READSQL &= " ,a.C03 As 訂單備註,a.C87 As 系統備註,d.C20 As 顧客備註"
            s_READSQL &= " ,a.C89 as 平台單號,a.C86 as APIflag,a.C33 as 銷售單號"
            s_READSQL &= " ,e.C01 as 據點名稱"
            s_READSQL &= " from((((TBB009L a left join TBB009 b on a.C33=b.A01)"
            s_READSQL &= " Left join TBA104 c On a.C62=c.A02)"
            s_READSQL &= " Left join TBA037 d on a.C04=d.A01)"
            s_READSQL &= " left join TBA106 e on a.C63=e.A01)"
            s_READSQL &= " where a.A01='" & (by_s訂單單號 & "").Replace("'", "''") & "'"
            dt_master = AdoConn1.GetDataTable(AdoConn1, s_READSQL, errsMsg)
            If errsMsg.Trim <> "" Then
                Err.Description = errsMsg
                Err.Raise(1)
            End If
            ' An order number that matches no row is raised as an error. Later code can therefore
            ' read dt_master.Rows(0) without checking.
            If dt_master.Rows.Count <= 0 Then Err.Description = "資料發生異常,請重新查詢資料,在執行此動作!!" : Err.Raise(1)

            '取得庫別
            s_架位出貨據點庫別 = PuWarehouse
            ' fun_架位據點計算 starts from PuWarehouse and may replace that value by reference. The
            ' result picks the shelf-location table that FT_TB20C_WH_GP names in the body queries.
            If fun_架位據點計算("TBB009L", by_s訂單單號, s_架位出貨據點庫別, errsMsg) = False Then
                Err.Description = errsMsg
                Err.Raise(1)
            End If
            s_出貨據點庫別 = s_架位出貨據點庫別
            ' The body is a union of two sets. The first is ordinary lines from TBB011L with an
            ' empty C17, with their shelf location. The second is bundle lines from TBB011LGR,
            ' tagged "GR", whose 組合商品碼 repeats their product code. The empty-string columns are
            ' placeholders filled further down. Rows are ordered by the first column, the product
            ' code.
            s_READSQL = " Select b.C01 As 商品碼,c.C01 As 商品名稱,b.C02 As 數量,b.C03 As 單價"
            s_READSQL &= " ,d.C01 as 單位 "
            s_READSQL &= " ,f.C01 as 架位"
            s_READSQL &= " ,'' as 蝦皮商品名稱"
            s_READSQL &= " ,'' as 蝦皮選項名稱"
            s_READSQL &= " ,'' as 組合品"
            s_READSQL &= " ,b.C13 as 明細排序"
            s_READSQL &= " ,b.C22 as 平台商品對應碼"
            s_READSQL &= " ,'' as 組合商品碼"
            s_READSQL &= " from((((TBB009L a inner join TBB011L b on a.A01=b.A01)"
            s_READSQL &= " Left Join TBA011 c On b.C01=c.A01)"
            s_READSQL &= " Left Join TBA105 d on c.C07=d.A01)"
            s_READSQL &= " left join " & FT_TB20C_WH_GP(s_架位出貨據點庫別) & " f on b.C01=f.A01)"
            s_READSQL &= " where a.A01='" & (by_s訂單單號 & "").Replace("'", "''") & "'"
            s_READSQL &= " and b.C17=''"
            ''
            s_READSQL &= " union all"
            ''
            s_READSQL &= " Select b.C01 As 商品碼,c.C01 As 商品名稱,b.C02 As 數量,b.C03 As 單價"
            s_READSQL &= " ,d.C01 as 單位 "
            s_READSQL &= " ,'' as 架位"
            s_READSQL &= " ,'' as 蝦皮商品名稱"
            s_READSQL &= " ,'' as 蝦皮選項名稱"
            s_READSQL &= " ,'GR' as 組合品"
            s_READSQL &= " ,b.C13 as 明細排序"
            s_READSQL &= " ,b.C22 as 平台商品對應碼"
            s_READSQL &= " ,b.C01 as 組合商品碼"
            s_READSQL &= " from(((TBB009L a inner join TBB011LGR b on a.A01=b.A01)"
            s_READSQL &= " Left Join TBA011 c On b.C01=c.A01)"
            s_READSQL &= " Left Join TBA105 d on c.C07=d.A01)"
            s_READSQL &= " where a.A01='" & (by_s訂單單號 & "").Replace("'", "''") & "'"
            s_READSQL &= " order by 1"
            dt_body = AdoConn1.GetDataTable(AdoConn1, s_READSQL, errsMsg)
            If errsMsg.Trim <> "" Then
                Err.Description = errsMsg
                Err.Raise(1)
            End If
            ' dt_bodyGR holds bundle components: TBB011L rows whose C17 is not empty. C17 names
            ' the bundle code and 明細排序 links each component to its bundle line. The item loop
            ' matches them on both fields.
            s_READSQL = " Select b.C01 As 商品碼,c.C01 As 商品名稱,b.C02 As 數量,b.C03 As 單價"
            s_READSQL &= " ,d.C01 as 單位 "
            s_READSQL &= " ,f.C01 as 架位"
            s_READSQL &= " ,'' as 蝦皮商品名稱"
            s_READSQL &= " ,'' as 蝦皮選項名稱"
            s_READSQL &= ",b.C13 as 明細排序"
            s_READSQL &= ",b.C17 as 組合商品碼"
            s_READSQL &= " from((((TBB009L a inner join TBB011L b on a.A01=b.A01)"
            s_READSQL &= " Left Join TBA011 c On b.C01=c.A01)"
            s_READSQL &= " Left Join TBA105 d on c.C07=d.A01)"
            s_READSQL &= " left join " & FT_TB20C_WH_GP(s_架位出貨據點庫別) & " f on b.C01=f.A01)"
            s_READSQL &= " where a.A01='" & (by_s訂單單號 & "").Replace("'", "''") & "'"
            s_READSQL &= " and b.C17<>''"
            dt_bodyGR = AdoConn1.GetDataTable(AdoConn1, s_READSQL, errsMsg)
            If errsMsg.Trim <> "" Then
                Err.Description = errsMsg
                Err.Raise(1)
            End If

            ' APIflag is a string split on "€". It is tested for the "(shopee_API)" or "(shopee_)"
            ' markers. Field 1 is used as the platform key, and fields 0 and 6 are used when there
            ' are exactly seven fields.
            Dim sAPIFlag As String = Trim(dt_master.Rows(0)!APIflag)

            '抓蝦皮商品資料表
            If dt_body.Rows.Count > 0 And sAPIFlag.Trim <> "" Then
                Dim sPlatform As String = ""
                Dim sInSql As String = ""
                If Trim(sAPIFlag).IndexOf("(shopee_API)") > -1 Or Trim(sAPIFlag).IndexOf("(shopee_)") > -1 Then
                    sPlatform = sAPIFlag.Trim.Split("€")(1)
                    ' This collects every body row's 平台商品對應碼 through SqlInsert into a
                    ' comma-separated list for the IN clause below.
                    For i As Integer = 0 To dt_body.Rows.Count - 1
                        If sInSql.Trim <> "" Then
                            sInSql &= String.Format(",{0}", SqlInsert(dt_body.Rows(i)!平台商品對應碼, False))
                        Else
                            sInSql &= String.Format("{0}", SqlInsert(dt_body.Rows(i)!平台商品對應碼, False))
                        End If
                    Next
                    If sInSql.Trim <> "" Then
                        Dim dt_182 As DataTable = New DataTable
                        s_READSQL = "Select A01,C07,C10 from TBA171 "
                        s_READSQL &= " where A01 in(" & sInSql & ")"
                        s_READSQL &= " and C14='" & (sPlatform & "").Replace("'", "''") & "'"
                        s_READSQL &= " and C11<>''"
                        dt_182 = AdoConn1.GetDataTable(AdoConn1, s_READSQL, errsMsg)
                        ' Each body row takes the product name (C07) and option name (C10) from
                        ' the TBA171 row with the same A01. Rows with no match keep the empty
                        ' placeholders.
                        If dt_182.Rows.Count > 0 Then
                            For i As Integer = 0 To dt_body.Rows.Count - 1
                                ' The filter is rebuilt for each body row, and ToTable
                                ' materialises the matching rows each time it is read.
                                dt_182.DefaultView.RowFilter = "A01='" & dt_body.Rows(i)!平台商品對應碼 & "" & "'"
                                If dt_182.DefaultView.ToTable.Rows.Count > 0 Then
                                    dt_body.Rows(i)!蝦皮商品名稱 = Trim(dt_182.DefaultView.ToTable.Rows(0)!C07 & "")
                                    dt_body.Rows(i)!蝦皮選項名稱 = Trim(dt_182.DefaultView.ToTable.Rows(0)!C10 & "")
                                End If
                            Next
                        End If
                        dt_182.Clear()
                    End If
                End If
            End If


            Dim ss光貿帳號 As String = ""
            Dim strRTN As String = ""
            Dim ssid_title As String = ""
            Dim sid As String = ""
            Dim sapiflag_split() As String = Split(sAPIFlag, "€")

            ' This inner Try swallows any parsing error, so the slip still prints; ssid_title may
            ' then be empty.
            Try
                If sapiflag_split.Length = 7 Then
                    sid = Trim(sapiflag_split(0))
                    ssid_title = Trim(sapiflag_split(6))
                    ' The QR text is produced only when PuC423 is "A", the flag has the
                    ' "(shopee_API)" marker and the account lookup succeeds. Only in that case
                    ' does strRTN get the prompt sentence that later leads the footer remark.
                    If PuC423 = "A" And Trim(sAPIFlag).IndexOf("(shopee_API)") > -1 Then
                        Dim S光貿發票帳號 As String = ""
                        If pri_光貿帳號(s_出貨據點庫別, S光貿發票帳號, errsMsg) = True Then
                            ss光貿帳號 = "https://invoice.amego.tw/user/order_query?type=3&v={0}&order_id={1}&data={2}"
                            ' The query-address template is filled with the invoice account, flag
                            ' field 0 and flag field 6. The result ends up in the footer's QRCODE
                            ' column.
                            ss光貿帳號 = String.Format(ss光貿帳號, S光貿發票帳號, sid, ssid_title)
                            strRTN = "賣場發票為電子發票，請掃瞄QRCode進行歸戶。" & vbCrLf
                        End If
                    End If
                Else
                    '從顧客備註拆解取得帳號
                    Dim s客戶備註 As String = Trim(dt_master.Rows(0)!顧客備註 & "")
                    ' Without a seven-field flag, the account is parsed from the customer remark.
                    ' The text after "【蝦皮帳號】" is taken, then the part inside the next bracket
                    ' pair. For example, "【蝦皮帳號】【abc】" leaves "【abc】", which gives ii_star 0,
                    ' ii_end 4 and Substring(1, 3) = "abc".
                    Dim ii_star As Int16 = s客戶備註.IndexOf("【蝦皮帳號】")
                    If ii_star >= 0 Then
                        Dim end_index As Int16 = "【蝦皮帳號】".Length
                        Dim s客戶備註_取後段 As String = s客戶備註.Substring(ii_star + end_index, s客戶備註.Length - (ii_star + end_index))
                        ii_star = s客戶備註_取後段.IndexOf("【")
                        Dim ii_end As Int16 = s客戶備註_取後段.IndexOf("】")
                        If ii_star >= 0 And ii_end >= 1 Then
                            ssid_title = s客戶備註_取後段.Substring(ii_star + 1, ii_end - 1)
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

            ''抬頭及單身
            Dim S訂購明細 As String = vbCrLf & "訂購明細"
            ' PuC351 picks the title. "A" gives the location name, "C" gives the store name, "*"
            ' and the location name, and any other value gives the store name. A line break and
            ' "訂購明細" are always appended.
            Select Case PuC351
                Case "A" '出貨單自己顯示據點名稱
                    ref_sprn表頭 = Trim(dt_master.Rows(0)!據點名稱)
                Case "C" '出貨單抬頭為據點名稱*資料據點名稱
                    ref_sprn表頭 = PuStoreName.Trim & "*" & Trim(dt_master.Rows(0)!據點名稱)
                Case Else
                    ref_sprn表頭 = PuStoreName.Trim
            End Select
            ref_sprn表頭 &= S訂購明細
            Dim s_印單日期 As String = getDay_yyyy_MM_dd_HH_mm_ss()
            s_output = "訂單日:" & Trim(dt_master.Rows(0)!訂單日期) & " " & Trim(dt_master.Rows(0)!訂單時間)
            ' The first header line shows the order date and time. It then shows the shipping date
            ' when one is recorded, or the current print timestamp when it is not.
            If Trim(dt_master.Rows(0)!出貨日) <> "" Then
                s_output &= ";出貨日:" & Trim(dt_master.Rows(0)!出貨日) & " " & Trim(dt_master.Rows(0)!出貨時間)
            Else
                s_output &= ";印單時間:" & s_印單日期
            End If
            Dim drprnline As DataRow = refdt_header.NewRow
            drprnline("text") = s_output
            refdt_header.Rows.Add(drprnline)

            '第2行
            s_output = ""
            ' When PuC352 is "A" the purchaser name is hidden and only the account appears in
            ' parentheses. The platform order number follows directly, with no separator.
            Select Case PuC352
                Case "A"
                    '只顯示【蝦皮帳號】
                    s_output = "訂購人:(" & ssid_title & ")"
                Case Else
                    s_output = "訂購人:" & Trim(dt_master.Rows(0)!訂購人) & "(" & ssid_title & ")"
            End Select
            s_output &= "蝦皮購物:" & Trim(dt_master.Rows(0)!平台單號)
            drprnline = refdt_header.NewRow
            drprnline("text") = s_output
            refdt_header.Rows.Add(drprnline)

            s_output = ""
            s_output = "物流方式:" & Trim(dt_master.Rows(0)!貨運方式) & ";" & Trim(dt_master.Rows(0)!貨運單號)
            drprnline = refdt_header.NewRow
            drprnline("text") = s_output
            refdt_header.Rows.Add(drprnline)

            s_output = ""
            s_output = Trim(dt_master.Rows(0)!訂單備註)
            If s_output.Trim <> "" Then
                ' Any text equal to the system remark is removed from the order remark. An empty
                ' order remark prints just the label.
                s_output = "訂單備註:" & s_output.Replace(Trim(dt_master.Rows(0)!系統備註), "")
            Else
                s_output = "訂單備註:"
            End If

            drprnline = refdt_header.NewRow
            drprnline("text") = s_output
            refdt_header.Rows.Add(drprnline)


            ' dbl_total adds the quantity of every dt_body row, bundle lines included. Components
            ' are not added. The total feeds 商品總數 in the footer.
            Dim dbl_total As Double = 0
            For Each dr As DataRow In dt_body.Rows
                drprnline = refdt_item.NewRow
                Dim s商品名稱 As String = ""
                Dim s規格 As String = ""
                ' When PuC358 is "C", the name comes from the platform product name through
                ' pri_蝦皮購物名稱拆解段, and the platform option becomes the spec. Otherwise the stored
                ' name is split into name and spec. An empty result falls back to the stored
                ' product name.
                Select Case PuC358
                    Case "C" '蝦皮購物名稱
                        pri_蝦皮購物名稱拆解段(Trim(dr!蝦皮商品名稱.ToString), s商品名稱)
                        s規格 = Trim(dr!蝦皮選項名稱.ToString)
                    Case Else
                        pri_名稱拆解規格(Trim(dr!商品名稱.ToString), s商品名稱, s規格)
                End Select
                If Trim(s商品名稱) = "" Then s商品名稱 = Trim(dr!商品名稱.ToString)
                drprnline("商品名稱") = s商品名稱
                ''規格 
                If refdt_item.Columns.IndexOf("規格") > 0 Then
                    drprnline("規格") = s規格
                End If
                ''單價 
                If refdt_item.Columns.IndexOf("單價") > 0 Then
                    drprnline("單價") = CDBL_X(dr!單價.ToString)
                End If
                ''貨號
                If Not (PuC357 = "A" And dr!組合品.ToString.Trim = "GR") Then
                    If refdt_item.Columns.IndexOf("貨號") > 0 Then
                        drprnline("貨號") = Trim(dr!商品碼.ToString)
                    End If
                End If
                ''數量
                dbl_total += CDBL_X(dr!數量.ToString)
                ' When PuC360 is "B", the unit is appended to the quantity, so 2 with unit "盒"
                ' prints "2盒". Any other value prints the number alone.
                Select Case PuC360
                    Case "B"
                        drprnline("數量") = CDBL_X(dr!數量.ToString).ToString & Trim(dr!單位.ToString)
                    Case Else
                        drprnline("數量") = CDBL_X(dr!數量.ToString).ToString
                End Select
                ''架位
                If refdt_item.Columns.IndexOf("架位") > 0 Then
                    drprnline("架位") = Trim(dr!架位.ToString)
                End If
                refdt_item.Rows.Add(drprnline)

                ''組合明細
                If PuC357 = "A" And dr!組合品.ToString.Trim = "GR" Then
                    Dim dt明細 As New DataTable
                    Dim sexp As String = " 明細排序='" & dr!明細排序.ToString & "'"
                    sexp &= " AND 組合商品碼='" & dr!組合商品碼.ToString & "'"
                    dt_bodyGR.DefaultView.RowFilter = sexp
                    dt明細 = dt_bodyGR.DefaultView.ToTable
                    For Each drS As DataRow In dt明細.Rows
                        drprnline = refdt_item.NewRow
                        Dim s組合商品名稱 As String = ""
                        Dim s組合規格 As String = ""
                        pri_名稱拆解規格(Trim(drS!商品名稱.ToString), s組合商品名稱, s組合規格)
                        drprnline("商品名稱") = "--" & s組合商品名稱
                        ''規格 
                        If refdt_item.Columns.IndexOf("規格") > 0 Then
                            drprnline("規格") = s組合規格
                        End If
                        ''單價 
                        If refdt_item.Columns.IndexOf("單價") > 0 Then
                            drprnline("單價") = ""
                        End If
                        ''貨號
                        If refdt_item.Columns.IndexOf("貨號") > 0 Then
                            drprnline("貨號") = Trim(drS!商品碼.ToString)
                        End If
                        ''數量
                        Select Case PuC360
                            Case "B"
                                drprnline("數量") = CDBL_X(drS!數量.ToString).ToString & Trim(drS!單位.ToString)
                            Case Else
                                drprnline("數量") = CDBL_X(drS!數量.ToString).ToString
                        End Select
                        ''架位
                        If refdt_item.Columns.IndexOf("架位") > 0 Then
                            drprnline("架位") = Trim(drS!架位.ToString)
                        End If
                        refdt_item.Rows.Add(drprnline)
                    Next

                End If
            Next

            ''PAGE FOOTER
            Dim PageFooter_商品小計 As String = ""
            Dim PageFooter_折扣運費等 As String = ""
            Dim PageFooter_訂單總計 As String = ""
            Dim pageFooter_備註 As String = ""
            Dim ss圖4 As String = ss光貿帳號

            PageFooter_商品小計 = ""
            ' PuC355 controls the subtotal. "E" shows nothing, "F" shows the product subtotal, and
            ' any other value adds the total quantity as well.
            Select Case PuC355
                Case "E"

                Case "F"
                    PageFooter_商品小計 &= "商品小計:" & FormatRound(dt_master.Rows(0)!商品金額, False, False)
                Case Else '出貨單顯示商品小計與項目數數
                    PageFooter_商品小計 &= "商品小計:" & FormatRound(dt_master.Rows(0)!商品金額, False, False)
                    PageFooter_商品小計 &= " 商品總數:" & FormatRound(dbl_total, False, False)
            End Select

            PageFooter_折扣運費等 = ""
            ' PuC364 controls the adjustments. "E" shows none, "A" shows only the discount, "C"
            ' shows only freight, and any other value shows both. The discount is multiplied by -1
            ' before formatting, so a stored 50 is passed as -50.
            Select Case PuC364
                Case "E"
                    PageFooter_折扣運費等 = ""
                Case "A" '總額折扣＊＊＊除了運費之外任何金額不計算在內
                    PageFooter_折扣運費等 &= " 總額折扣:" & FormatRound(CDBL_X(dt_master.Rows(0)!折扣金額) * -1, False, False)
                Case "C" '視為一般貨款,運費＊＊＊除了總額折扣之外任何金額不計算在內
                    PageFooter_折扣運費等 &= "運費:" & FormatRound(dt_master.Rows(0)!運費, False, False)
                Case Else
                    PageFooter_折扣運費等 &= "運費:" & FormatRound(dt_master.Rows(0)!運費, False, False)
                    PageFooter_折扣運費等 &= " 總額折扣:" & FormatRound(CDBL_X(dt_master.Rows(0)!折扣金額) * -1, False, False)
            End Select
            ' The adjustment text goes onto its own line under the subtotal, and only when it is
            ' not blank.
            If PageFooter_折扣運費等.Trim <> "" Then
                PageFooter_商品小計 &= vbCrLf & PageFooter_折扣運費等
            End If

            PageFooter_訂單總計 = ""
            ' PuC356 controls the total. "A" shows the order total with its untaxed and tax split,
            ' "C" shows nothing, and any other value shows the total alone.
            Select Case PuC356
                Case "A"
                    PageFooter_訂單總計 = "訂單總計:" & FormatRound(CDBL_X(dt_master.Rows(0)!訂單小計), False, False)
                    PageFooter_訂單總計 &= String.Format("(未稅{0} 稅{1})", FormatRound(CDBL_X(dt_master.Rows(0)!未稅額), False, False), FormatRound(CDBL_X(dt_master.Rows(0)!稅額), False, False))
                Case "C"
                    PageFooter_訂單總計 = ""
                Case Else
                    PageFooter_訂單總計 = "訂單總計:" & FormatRound(CDBL_X(dt_master.Rows(0)!訂單小計), False, False)
            End Select

            ' The footer remark is the QR prompt, when one was set, followed by the fixed PuC366
            ' text.
            pageFooter_備註 = strRTN & PuC366

            ' Exactly one footer row is added. Its QRCODE column holds the filled query address,
            ' or an empty string when no account was found.
            drprnline = refdt_PageFooter.NewRow
            drprnline("商品小計") = PageFooter_商品小計
            drprnline("訂單總計") = PageFooter_訂單總計
            drprnline("備註") = pageFooter_備註
            drprnline("QRCODE") = ss圖4
            refdt_PageFooter.Rows.Add(drprnline)


        Catch ex As Exception
            ' The message comes from Err.Description. It is set before each Err.Raise here; for
            ' other exceptions it holds whatever the runtime left there.
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Gets the invoice account for a warehouse. When PuC109 is "B" the account comes from the
    ''' module setting PuC393. Otherwise C393 is read from TBA001WHM for s_whid. The function
    ''' returns False and sets referrmsg on failure, and ref_s光貿發票帳號 is assigned only on success.
    ''' </summary>
    Private Function pri_光貿帳號(ByVal s_whid As String _
                            , ByRef ref_s光貿發票帳號 As String _
                            , ByRef referrmsg As String _
                            ) As Boolean
        referrmsg = ""
        Dim s_Mstr As String = ""
        Dim s_out As String = ""
        Dim s光貿發票帳號 As String = ""
        Dim sPC02 As String = ""
        Try
            If PuC109 = "B" Then
                'BY庫別帳號
                s光貿發票帳號 = PuC393
                sPC02 = PuC394
            Else
                Dim dt_116 As New DataTable
                s_Mstr = "select C393,C394 from TBA001WHM where A01='" & (s_whid & "").Replace("'", "''") & "'"
                dt_116 = AdoConn1.GetDataTable(AdoConn1, s_Mstr, s_out)
                ' The query's error text is routed through Err.Description, so the Catch can
                ' report it in referrmsg.
                Err.Description = s_out
                If Err.Description <> "" Then Err.Raise(1)
                ' A warehouse id with no TBA001WHM row makes Rows(0) throw, and the Catch then
                ' returns False.
                s光貿發票帳號 = Trim(dt_116.Rows(0)!C393)
                sPC02 = Trim(dt_116.Rows(0)!C394)
                dt_116.Clear()
                dt_116.Reset()
            End If
            ref_s光貿發票帳號 = s光貿發票帳號
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function
End Module
