' Adds a service's material items to the sales detail table, summarises them into memos on the
' service lines, and strips them out again. SaleItemAdd2_service_item reads material IDs from a
' service-item table and loads item names, units, stock and cost in one query. It then inserts one
' detail row per match, with C03 and C04 set to zero and G2Flag tagged with the service name and
' time. The two memo functions find those rows by matching a service line's C20 against G2Flag and
' write a material list into G1Flag. The removal function uses the same tag to drop a service's
' materials by time, and every routine returns at once when PuC778 is "B".
Imports System.Text
Imports System.IO

Partial Module Fun_AppSale

    ''' <summary>
    ''' Builds detail rows in mydt3 for each material listed in bydt_serviItem (G2_item_id,
    ''' G2_item_qty) and then refreshes DataGridView2. It returns a summary memo through lcd1, and
    ''' leaves lcd1 unchanged when no row was built. Stock comes from byWareHouse, while cost comes
    ''' from o_byWareHouse, which falls back to byWareHouse when it is empty.
    ''' </summary>
    Public Sub SaleItemAdd2_service_item(ByRef bydt_serviItem As DataTable, ByRef byserviTime As String, ByVal byserviID As String _
                                        , ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer _
       , ByVal byWareHouse As String, ByVal by服務數量 As Double, ByVal byfrmName As String, Optional ByVal byleType提貨 As Boolean = False _
       , Optional ByVal by員工價 As Boolean = False, Optional ByRef lcd1 As String = "", Optional ByVal bydec匯率 As Decimal = 1 _
                                                                                        , Optional ByVal Emp As String = "", Optional o_byWareHouse As String = "")
        If PuC778 = "B" Then Exit Sub

        Dim dt As New DataTable, dt2 As New DataTable
        Dim msg As String = ""
        Dim i As Integer
        Dim strSql As New StringBuilder
        Dim strMemo As String = "", str品名 As String = ""
        Dim dt21 As New DataTable
        Dim msg2 As String = ""

        If o_byWareHouse = "" Then o_byWareHouse = byWareHouse
        ' Each non-blank material ID is passed through SqlInsert and followed by a comma. The
        ' trailing comma is cut off below, so the list can be used directly inside the IN clause.
        For i = 0 To bydt_serviItem.Rows.Count - 1
            If Trim(bydt_serviItem(i)("G2_item_id")) <> "" Then
                str品名 &= SqlInsert(bydt_serviItem(i)("G2_item_id"), False) & ","
            End If
        Next
        If str品名.Trim <> "" Then str品名 = Left(str品名, str品名.Length - 1)
        If str品名.Trim <> "" Then
            msg = " select A01,C01 from TBA015 "
            msg &= String.Format(" where A01={0}", SqlInsert(byserviID, False))
            dt21 = AdoConn1.GetDataTable(AdoConn1, msg, msg2)
            ' The service must exist in TBA015; otherwise nothing is added and lcd1 keeps its
            ' value. Its name, C01, is reused below in the G2Flag tag.
            If dt21.Rows.Count <= 0 Then Exit Sub
            strSql.Clear()
            strSql.AppendLine("Select a.A01,a.C01,a.C09 as EC09,")
            ' The left joins can leave the unit, stock and warehouse-cost columns empty, so
            ' Ft_IIF_Isnull pairs each of them with a default expression.
            strSql.AppendLine(Ft_IIF_Isnull("e.C09", "a.C09") & " as C09,")
            strSql.AppendLine("a.C04 as kindid,a.C06 as staffp,")
            strSql.AppendLine(Ft_IIF_Isnull("b.C01", "''") & " as Unit,")
            strSql.AppendLine(Ft_IIF_Isnull("c.C01", "'0'") & " as inv,")
            strSql.AppendLine(Ft_IIF_Isnull("c.C03", "'0'") & " as ord,")
            strSql.AppendLine(Ft_IIF_Isnull("c.C04", "'0'") & " as pur,") 'N'是否採購
            strSql.AppendLine("a.C59 as free,a.C46 as short1")
            strSql.AppendLine("from (((TBA011 a left join TBA105 b on a.C07=b.A01)")
            strSql.AppendLine("left join " & Ft_TBB5_A01C01(byWareHouse, False) & " c on a.A01=c.A01)")
            strSql.AppendLine("left join " & Ft_TBA011_WHC09(o_byWareHouse) & " e on a.A01=e.A01)")
            strSql.AppendLine("where a.A01 in (" & str品名 & ")")
            AdoConn1.objCmd.CommandText = strSql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            '每筆服務項目必須找出服務對應到的用料
            For i = bydt_serviItem.Rows.Count - 1 To 0 Step -1
                If Trim(bydt_serviItem.Rows(i)("G2_item_id")) <> "" Then
                    dt.DefaultView.RowFilter = "A01 = '" & Trim(bydt_serviItem.Rows(i)("G2_item_id")) & "'"
                    dt2 = dt.DefaultView.ToTable
                    ' The filter is reset after each copy so the next ID filters the full result
                    ' set, not a subset of it.
                    dt.DefaultView.RowFilter = "" '取消篩選數據
                    For Each dr As DataRow In dt2.Rows
                        Dim adr As DataRow
                        Dim decStaffp As Object = dr("staffp")
                        Dim deC09 As Object = dr("C09")
                        adr = mydt3.NewRow
                        ' With a rate other than 1, cost and staff price are divided by it and
                        ' rounded to PuC748 decimals. For example, a staffp of 100 at a rate of 4
                        ' becomes 25.
                        If bydec匯率 <> 1 Then
                            decStaffp = RoundS(decStaffp / bydec匯率, CDbl(PuC748))
                            deC09 = RoundS(deC09 / bydec匯率, CDbl(PuC748))
                        End If
                        adr("G2D") = "DL"
                        adr("G2Image") = Nothing
                        adr("C01") = dr("A01").ToString.Trim & ""
                        Dim strServName As String = Trim(dt21.Rows(0)("C01"))
                        If strServName <> "" Then
                            adr("C01Name") = dr("C01") & ""
                        Else
                            adr("C01Name") = dr("C01") & ""
                        End If
                        ' The quantity comes from the service item row, not from the item master.
                        adr("C02") = CDBL_X(bydt_serviItem.Rows(i)("G2_item_qty")) '用料一支搭配一筆服務的術數量
                        adr("Unit") = Trim(dr("Unit") & "")
                        ' Material rows carry a zero price and amount in every branch, so they add
                        ' nothing to the sale total.
                        If by員工價 Then
                            adr("C03") = 0
                            adr("C04") = 0
                        Else
                            adr("C03") = 0
                            adr("C04") = 0
                        End If
                        If CDbl(deC09) <> 0 Then
                            adr("C06") = 0 '成本折數(%)
                        Else
                            adr("C06") = 0 '成本折數(%)
                        End If
                        adr("C07") = "" 'DiscountCode 
                        adr("C08") = "" 'Pub_W3團購時折扣的條件編號
                        adr("C10") = ""
                        ' PuC327 picks the salesperson. "C" leaves it blank and "A" takes the
                        ' combo box. Any other value uses Emp when given, split on "|" into ID and
                        ' name, so "E01|Name" gives C05 "E01"; without Emp it falls back to the
                        ' combo box.
                        If PuC327 = "C" Then '銷貨業務人員
                            adr("C05") = ""
                            adr("C05Name") = ""
                        ElseIf PuC327 = "A" Then '銷貨及售貨員分開
                            adr("C05") = ComboC05.SelectedValue & ""
                            adr("C05Name") = ComboC05.Text & ""
                        Else '銷貨及售貨員相同
                            If Emp = "" Then
                                adr("C05") = ComboC05.SelectedValue & ""
                                adr("C05Name") = ComboC05.Text & ""
                            Else
                                adr("C05") = Emp.Split("|")(0) & ""
                                adr("C05Name") = Emp.Split("|")(1) & ""
                            End If
                        End If
                        ' Return-sale forms get no kind ID or staff cost on material rows.
                        If byfrmName <> "frmReturnSale" Then
                            adr("kindid") = dr("kindid")
                            adr("staffp") = decStaffp '材料cost
                        End If
                        adr("C11") = "" '優惠數量
                        adr("C12") = ""
                        Dim strC12 As String = PuC785 '10402add 把項目描述改存C12欄位
                        ' PuC785 decides what is prefixed to C13, which is the name, the item ID,
                        ' or short1 padded to 6 by AddZero. All of these end with ctime4 of the
                        ' service item's index plus one, and that column is later passed to
                        ' set_salegrid_first.
                        Select Case strC12
                            Case "A"
                                adr("C13") = adr("C01Name").ToString.Trim & "`|&@" & ctime4(i + 1, "")
                            Case "C"
                                adr("C13") = adr("C01").ToString.Trim & "`|&@" & ctime4(i + 1, "")
                            Case "D" '20181224add 
                                adr("C13") = AddZero(CStr(dr("short1")), 6).ToString.Trim & "`|&@" & ctime4(i + 1, "")
                            Case Else
                                adr("C13") = ctime4(i + 1, "")
                        End Select
                        adr("C14") = 0 '批發用
                        adr("C15") = 0 '20170115add 列印單位使用
                        adr("C16") = 0 '20170828add 列印數量
                        ' This tag is the only link back to the service. Both memo functions and
                        ' fun_saleItem_服務用料商品移除 find these rows by a LIKE match on it, so its
                        ' format must keep the time after the "|".
                        adr("G2Flag") = pub_服務用料 & Trim(strServName & "】") & Trim(dr("C01") & "") & "|" & Trim(byserviTime & "") '服務項次所對應的時間
                        adr("A03") = 0 '推廣銷售的員工 '20180309add
                        ' The extended columns are filled only when C25 exists at an index above
                        ' 0.
                        If mydt3.Columns.IndexOf("C25") > 0 Then
                            adr("C17") = ""
                            adr("C17List") = "" '20170926add 時效類
                            adr("inv") = dr("inv")
                            adr("ord") = dr("ord")
                            adr("pur") = dr("pur")
                            adr("DefAmt") = deC09
                            adr("C19") = "" '單價設定來源
                            adr("C20") = "" '服務行為指向ID
                            adr("C21") = "" '專櫃項目行為指向服務行為
                            adr("C22") = "" '最後一筆服務行為完成所設定的qty
                            adr("C23") = "" '設定後續追數狀態
                            adr("C24") = 0 '最後數1
                            adr("C25") = 0 '最後數2
                        End If
                        ' Pickup-voucher sales zero the price again and mark C11. That mark is
                        ' overwritten below when the table has a DisType column.
                        If byleType提貨 Then
                            adr("C03") = 0
                            adr("C04") = 0
                            adr("C11") = fw("提貨券")
                        End If
                        adr("free") = dr("free")
                        If mydt3.Columns.IndexOf("DisType") > 0 Then
                            adr("DisType") = "Y"
                            adr("DisCode") = "" '優惠價折扣使用代碼
                            adr("DisDelID") = "" '後台自動於批次處理時加入明細時，直接帶入此代碼，並進行價格及數量執行判斷
                            adr("DedPoint") = 0  'poiont
                            adr("C11") = "【服務用料】" & Trim(dr("C01") & "")
                        End If
                        ' The memo names the last material built and the number of service items.
                        If bydt_serviItem.Rows.Count = 0 Then '20160607add
                            strMemo = adr("C01Name") & " $" & FormatRound(adr("C04"), False, False)
                        Else
                            strMemo = adr("C01Name") & fw("...共") & bydt_serviItem.Rows.Count.ToString & fw("筆")
                        End If
                        mydt3.Rows.InsertAt(adr, 0)
                        ' The image is written to grid row 0, on the basis that the new mydt3 row
                        ' shows as the grid's first row straight after InsertAt.
                        If PubItemImageShow Then
                            Dim bypath As Object = Apppath & "\Image\Item" & mydt3.Rows(0)("C01")
                            If My.Computer.FileSystem.FileExists(bypath) Then
                                Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(bypath)
                                Dim ms As New MemoryStream(bytes)
                                DataGridView2.Rows(0).Cells(ItemColImage).Value = Image.FromStream(ms)
                            Else
                                DataGridView2.Rows(0).Cells(ItemColImage).Value = My.Resources.NotImages
                            End If
                        End If
                    Next
                    dt2.Clear()
                End If
            Next
            ' Runs only when at least one material ID was found, after all rows have been
            ' inserted.
            Fun_App.clstable(mydt3, "C01")
            set_salegrid_first(mydt3, DataGridView2, "C13")

        End If
        dt2.Clear()
        dt2.Dispose()
        '增加服務連動商品的原因
        If strMemo <> "" Then
            lcd1 = strMemo
        End If
End Sub

    ''' <summary>
    ''' For each service line in mydt2 with a non-blank C01, it collects the mydt3 rows whose G2Flag
    ''' contains that line's C20. It then writes one "【用料】name  ×qty" line per material into G1Flag;
    ''' for instance, a material "A" with C02 of 2 gives "【用料】A  ×2".
    ''' </summary>
    Public Function fun_saleItem_服務用料備註(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        If PuC778 = "B" Then Return True
        Dim zMemo As String = "", zMemo2 As String = ""
        Dim mydt3_one As New DataTable
        For i01 As Integer = 0 To mydt2.Rows.Count - 1 '序時帳
            If Trim(mydt2.Rows(i01)("C01")) <> "" Then
                zMemo = ""
                zMemo2 = ""
                ' A copy is filtered so mydt3's own DefaultView filter stays unchanged.
                mydt3_one = mydt3.Copy
                mydt3_one.DefaultView.RowFilter = " G2Flag LIKE '%" & Trim(mydt2.Rows(i01)("C20")) & "%'" '20181017add for 指定時抓取子項檔欄位是否有異常*************
                For i04 As Integer = 0 To mydt3_one.DefaultView.Count - 1
                    Dim str缺品 As String = ""
                    ' If the name holds the pub_缺 marker, or else pub_缺def, only the text before
                    ' the marker is kept. A position of 0 means neither marker is present, so the
                    ' whole trimmed name is used.
                    Dim L6IDX01 As Integer = InStr_fw(CStr(mydt3_one.DefaultView.Item(i04)("C01Name")), pub_缺)
                    If L6IDX01 = 0 Then
                        L6IDX01 = InStr_fw(CStr(mydt3_one.DefaultView.Item(i04)("C01Name")), pub_缺def)
                    End If
                    If L6IDX01 <> 0 Then
                        str缺品 = Left(CStr(mydt3_one.DefaultView.Item(i04)("C01Name")), L6IDX01 - 1)
                    Else
                        str缺品 = Trim(mydt3_one.DefaultView.Item(i04)("C01Name"))
                    End If
                    zMemo &= "【用料】" & Trim(str缺品) & "  ×" & CDBL_X(mydt3_one.DefaultView.Item(i04)("C02")) & vbCrLf
                    zMemo2 &= "【用料】" & Trim(str缺品) & "  ×" & CDBL_X(mydt3_one.DefaultView.Item(i04)("C02")) & ","
                Next
                mydt3_one.Clear()
                If zMemo.Trim <> "" Then
                    ' The last character of the accumulated text is dropped before it is stored.
                    mydt2.Rows(i01)("G1Flag") = zMemo.Substring(0, zMemo.Length - 1)
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same matching as fun_saleItem_服務用料備註, but each material's name is read from TBA011 by its
    ''' ID, which costs one query per material row. The stored C01Name and its shortage marker are
    ''' ignored.
    ''' </summary>
    Public Function fun_saleItem_服務用料備註_DB(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        If PuC778 = "B" Then Return True
        Dim zMemo As String = ""
        Dim mydt3_one As New DataTable
        For i01 As Integer = 0 To mydt2.Rows.Count - 1 '序時帳
            If Trim(mydt2.Rows(i01)("C01")) <> "" Then
                zMemo = ""
                mydt3_one = mydt3.Copy
                mydt3_one.DefaultView.RowFilter = " G2Flag LIKE '%" & Trim(mydt2.Rows(i01)("C20")) & "%'"
                For i04 As Integer = 0 To mydt3_one.DefaultView.Count - 1
                    Dim str品名 As String = "", str品名2 As String = ""
                    str品名 = " select C01 from TBA011"
                    str品名 &= String.Format(" where A01={0}", SqlInsert(mydt3_one.DefaultView(i04)("C01"), False))
                    str品名2 = AdoConn1.GetData(AdoConn1, str品名, False)
                    zMemo &= "【用料】" & Trim(str品名2) & "  ×" & CDBL_X(mydt3_one.DefaultView(i04)("C02")) & vbCrLf
                Next
                mydt3_one.Clear()
                If zMemo.Trim <> "" Then
                    mydt2.Rows(i01)("G1Flag") = zMemo.Substring(0, zMemo.Length - 1)
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Removes every mydt3 row whose G2Flag contains byserTime and reports through leup whether any
    ''' row went. Because mydt3 is ByRef, the caller's table is replaced with a new one rather than
    ''' edited in place.
    ''' </summary>
    Public Function fun_saleItem_服務用料商品移除(ByVal byserTime As String, ByRef mydt3 As DataTable, ByRef leup As Boolean) As Boolean
        If PuC778 = "B" Then Return True
        Dim mydt3_one As New DataTable
        leup = False
        ' An empty byserTime gives the pattern '%%', which matches every non-null G2Flag, so all
        ' such rows would be dropped.
        mydt3.DefaultView.RowFilter = " NOT G2Flag LIKE '%" & Trim(byserTime) & "%'"
        mydt3_one = mydt3.DefaultView.ToTable
        ' The table is swapped only when the filtered count differs; otherwise mydt3 stays the
        ' same object and leup stays False.
        If mydt3_one.Rows.Count <> mydt3.Rows.Count Then
            mydt3.Clear()
            mydt3 = mydt3_one.Copy
            leup = True
        End If
        ' An empty table always gets one blank placeholder row, even when nothing was removed.
        If mydt3.Rows.Count <= 0 Then
            Dim adrow As DataRow = mydt3.NewRow
            adrow("G2D") = "DL"
            adrow("G2Image") = Nothing
            adrow("C01") = ""
            adrow("C01Name") = ""
            adrow("C02") = 0
            adrow("Unit") = ""
            adrow("C03") = 0
            adrow("C04") = 0
            ' The placeholder's cost discount is 100, unlike material rows, which get 0.
            adrow("C06") = 100 '成本折數(%)
            adrow("C07") = ""   'DiscountCode 
            adrow("C08") = ""   'Pub_W3團購時必須在加入門檻，再加入Item書面，門檻用折扣條件表使用，來源在C08
            adrow("C10") = ""
            adrow("C05") = "" 'C05 人員編號，C05Name
            adrow("C05Name") = ""
            adrow("kindid") = ""
            adrow("staffp") = 0
            adrow("C11") = ""
            adrow("C12") = ""
            adrow("C13") = ctime4(0, "")
            adrow("C14") = 0 '批發用
            adrow("C15") = 0 '列印單位使用
            adrow("C16") = 0 '20170828add 列印數量
            adrow("A03") = 0 '推廣銷售的員工
            adrow("G2Flag") = ""
            adrow("C17") = ""
            adrow("C17List") = "" '20170926add
            adrow("inv") = 0
            adrow("ord") = 0
            adrow("pur") = 0
            adrow("DefAmt") = 0
            adrow("C19") = "" '單價設定來源
            adrow("C20") = "" '服務行為指向ID
            adrow("C21") = ""  '專櫃項目行為指向服務行為
            adrow("C22") = "" '最後一筆服務行為完成所設定的qty
            adrow("C23") = "" '設定後續追數狀態
            adrow("C24") = 0 '最後數1
            adrow("C25") = 0 '最後數2
            '20171229add
            If mydt3.Columns.IndexOf("uninv") > 0 Then
                adrow("uninv") = 0
                adrow("unord") = 0
                adrow("unpur") = 0
            End If
            If mydt3.Columns.IndexOf("DisType") > 0 Then
                adrow("DisType") = "" '帶入計算方式 
                adrow("DisCode") = "" '優惠價折扣使用代碼
                adrow("DisDelID") = "" '後台自動於批次處理時加入明細時，直接帶入此代碼，並進行價格及數量執行判斷
                adrow("DedPoint") = 0  'poiont
            End If
            mydt3.Rows.Add(adrow)
        End If
        Return True
    End Function


End Module
