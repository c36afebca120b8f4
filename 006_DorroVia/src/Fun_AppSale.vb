' Removes a service bundle's material rows from a sale's detail grid, then adds them back from the
' database at the current quantity. ServiceToItemClear finds the bundle's component items and
' drops the matching G2Flag rows from mydt3. If the table is left empty, it adds a blank
' placeholder row. It then reads the bundle's quantity and date from the master table mydt2 and
' hands them to SaleItemAdd2. SaleItemAdd2 builds one detail row per component, scaled by the
' service quantity, inserts each at the top, merges rows with the same item code and sorts the
' grid. Both exit at once when PuC778 is "B".
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text

Partial Module Fun_AppSale

    ''' <summary>服務資料加入</summary>
    Public Sub ServiceToItemClear(ByVal strdata As String, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox,
                                  ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer, ByVal byWareHouse As String,
                                  ByRef formx As Form, Optional ByVal byleType提貨 As Boolean = False, Optional ByVal by員工價 As Boolean = False,
                                  Optional ByRef lcd1 As String = "", Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal Emp As String = "", Optional ByVal o_byWareHouse As String = "")
        Dim cmd As System.Text.StringBuilder
        Dim mydt1, mydt4 As DataTable
        Try
            ' Setting "B" turns off service-material handling entirely, so neither the grid nor
            ' the tables are touched.
            If PuC778 = "B" Then Exit Sub
            cmd = New StringBuilder
            mydt1 = New DataTable
            cmd.Clear()
            cmd.AppendLine("Select a.A01,a.C01,")
            cmd.AppendLine("a.C59 as free,g.C01 as GC01,f.C01 as fC01,f.A01 as FA01")
            cmd.AppendLine("from (((TBA011 a left join TBA105 b on a.C07=b.A01)")
            cmd.AppendLine("left join TBA015Item f on a.A01=f.A02)")
            cmd.AppendLine("left join TBA015 g on f.A01=g.A01)")
            ' Each returned row is one component item (a.A01) of the bundle strdata, with the
            ' bundle name in GC01.
            cmd.AppendLine("where f.A01 =" & SqlInsert(strdata, False))

            AdoConn1.objCmd.CommandText = cmd.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            Dim rowMST As DataRow
            For Each rowMST In mydt1.Rows
                mydt4 = New DataTable
                Dim tmpG2FlagME As String = pub_服務用料 & Trim(rowMST("GC01") & "】") & Trim(rowMST("C01") & "")
                ' Rows whose G2Flag matches the pattern built from the flag prefix, bundle name
                ' and item name are left out of the filtered view, so the copied table drops them.
                mydt3.DefaultView.RowFilter = " G2Flag NOT LIKE'" & Fun_App10.Trim(tmpG2FlagME) & "'"
                mydt4 = mydt3.DefaultView.ToTable
                mydt3.DefaultView.RowFilter = ""
                ' mydt3 is ByRef, so the caller's table is emptied here and the caller's variable
                ' then points to the filtered copy.
                mydt3.Clear()
                mydt3 = mydt4.Copy
            Next

            ' IGC keeps the count before any placeholder is added, so the image step below can
            ' tell whether the grid holds only the placeholder.
            Dim IGC As Integer = mydt3.Rows.Count
            ' An empty grid still needs one row to bind and show, so a blank row is added with the
            ' full column set and a 100 discount value.
            If mydt3.Rows.Count <= 0 Then
                Dim r As DataRow = mydt3.NewRow
                '格式
                r("G2D") = "DL"
                r("G2Image") = Nothing
                '傳票編號
                r("C01") = ""
                r("C01Name") = ""
                r("C02") = 0
                '單位
                r("Unit") = ""
                '未稅單價
                r("C03") = 0
                '含稅單價
                r("C04") = 0
                r("C06") = 100
                r("C07") = ""
                r("C08") = ""
                r("C10") = ""
                r("C05") = ""
                r("C05Name") = ""
                r("kindid") = ""
                r("staffp") = 0
                r("C11") = ""
                r("C12") = ""
                ' ctime4(0) gives the placeholder the first sort position under the C13,A03 sort
                ' below.
                r("C13") = ctime4(0)
                r("C14") = 0         '所得
                r("C15") = 0
                r("C16") = 0
                r("A03") = 0
                r("G2Flag") = ""
                r("C17") = ""             '服務單號
                r("C17List") = ""
                r("inv") = 0
                r("ord") = 0
                r("pur") = 0
                r("DefAmt") = 0
                r("C19") = ""             '組合品號
                r("C20") = ""             '組合單號
                r("C21") = ""             '服務日期
                r("C22") = ""             '數量
                r("C23") = ""             '服務品項
                r("C24") = 0             '組合鍵值
                r("C25") = 0             'IDX
                r("DisType") = ""
                r("DisCode") = ""
                r("DisDelID") = ""
                r("DedPoint") = 0
                mydt3.Rows.Add(r)
            End If
            '排序
            mydt3.DefaultView.Sort = "C13,A03"
            ' ToTable gives a new table in sorted order, and that table becomes both mydt3 and the
            ' grid's data source.
            mydt3 = mydt3.DefaultView.ToTable

            '明細
            DataGridView2.DataSource = mydt3
            '圖片隱藏
            If IGC <= 0 AndAlso PubItemImageShow Then '20181103
                ' With only the placeholder bound, grid row 0 is that row, so it gets the no-image
                ' picture.
                DataGridView2.Rows(0).Cells(ItemColImage).Value = My.Resources.NotImages
            End If
            '數量加總至主檔
            Dim mydt5 As DataTable = New DataTable
            ' This picks out the master rows for this bundle code, whose C22 holds the service
            ' quantity and C20 the service date or time.
            mydt2.DefaultView.RowFilter = " C01 ='" & Fun_App10.Trim(strdata) & "'"
            '主檔資料
            mydt5 = mydt2.DefaultView.ToTable
            mydt2.DefaultView.RowFilter = ""

            ' The one-element arrays let each master row be passed to SaleItemAdd2, which takes
            ' arrays of bundle codes.
            Dim strC01(0), strC09(0) As String
            Dim intQty(0) As Double

            Dim rowMST2 As DataRow
            For Each rowMST2 In mydt5.Rows
                strC01(0) = Fun_App10.Trim(rowMST2("C01"))
                intQty(0) = Fun_App.CDBL_X(rowMST2("C22"))  '數量
                strC09(0) = Fun_App10.Trim(rowMST2("C20"))
                If Fun_App10.Trim(rowMST2("C01")) <> "" Then
                    ' For example, a master row with C22 = 2 makes SaleItemAdd2 multiply each
                    ' component's per-bundle amount by 2.
                    Call SaleItemAdd2(strC01, strC09, mydt3, ComboC05, DataGridView2, ItemColImage, byWareHouse, intQty(0), formx, , , , , Emp, o_byWareHouse)
                End If
            Next
        Catch ex As Exception
            ' Any failure, including one inside SaleItemAdd2, is only shown to the user, and the
            ' tables may be left half updated.
            MsgBox_fw(Err.Description)
        End Try
    End Sub

    ''' <summary>庫存品項加入</summary>
    Public Sub SaleItemAdd2(ByRef aRet() As String, ByRef aRettime() As String, ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox,
                            ByRef DataGridView2 As DataGridView, ByRef ItemColImage As Integer, ByVal byWareHouse As String,
                            ByVal by服務數量 As Double, ByRef formx As Form, Optional ByVal byleType提貨 As Boolean = False, Optional ByVal by員工價 As Boolean = False,
                            Optional ByRef lcd1 As String = "", Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal Emp As String = "", Optional ByVal o_byWareHouse As String = "")
        ' mydt1 holds the query result for all requested bundles, and mydt2 holds the component
        ' rows of one bundle at a time.
        Dim mydt1, mydt2 As New DataTable
        Dim i, count As Integer
        Dim cmd As New StringBuilder
        Dim dec1 As String = ""
        Dim SSS As String = ""

        If PuC778 = "B" Then Exit Sub

        ' With no separate price warehouse given, prices come from the same warehouse as stock.
        If o_byWareHouse = "" Then o_byWareHouse = byWareHouse

        count = UBound(aRet)

        For i = 0 To count
            ' Each bundle code is quoted by SqlInsert and joined with commas for the IN list, e.g.
            ' two codes give 'X','Y' after the trailing comma is cut.
            SSS = SSS & SqlInsert(aRet(i), False) & ","
        Next
        If SSS.Trim = "" Then Return

        SSS = Left(SSS, SSS.Length - 1)
        '檢查品號資料
        If SSS.Trim = "" Then Return

        cmd.Clear()
        cmd.AppendLine("Select a.A01,a.C01,a.C09 as EC09,")
        ' The price is taken from the warehouse-specific table when it has one, and from the item
        ' master's C09 otherwise.
        cmd.AppendLine("" & Ft_IIF_Isnull("e.C09", "a.C09") & " as C09,")
        cmd.AppendLine("a.C04 as kindid,a.C06 as staffp,")
        cmd.AppendLine("" & Ft_IIF_Isnull("b.C01", "''") & " as Unit,")
        ' Stock, order and purchase counts default to '0' when the warehouse has no row for the
        ' item.
        cmd.AppendLine("" & Ft_IIF_Isnull("c.C01", "'0'") & " as inv,")
        cmd.AppendLine("" & Ft_IIF_Isnull("c.C03", "'0'") & " as ord,")
        cmd.AppendLine("" & Ft_IIF_Isnull("c.C04", "'0'") & " as pur,")
        cmd.AppendLine("a.C59 as free,g.C01 as GC01,f.C01 as fC01,f.A01 as FA01,a.C46 as short1")
        cmd.AppendLine("from (((((TBA011 a left join TBA105 b on a.C07=b.A01)")
        cmd.AppendLine("left join " & MLogin.Ft_TBB5_A01C01(byWareHouse) & " c on a.A01=c.A01)")
        cmd.AppendLine("left join " & Fun_App9.Ft_TBA011_WHC09(o_byWareHouse) & " e on a.A01=e.A01)")
        cmd.AppendLine("left join TBA015Item f on a.A01=f.A02)")
        cmd.AppendLine("left join TBA015 g on f.A01=g.A01)")
        cmd.AppendLine("where f.A01 in (" & SSS & ")")

        AdoConn1.objCmd.CommandText = cmd.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)

        count = UBound(aRet)
        For i = 0 To count
            If Fun_App10.Trim(aRet(i)) = "" Then Continue For
            ' The rows are split back out by bundle code so each component row can be tagged with
            ' that code's aRettime entry and index i.
            mydt1.DefaultView.RowFilter = "FA01 = '" & Fun_App10.Trim(aRet(i)) & "'"
            mydt2 = mydt1.DefaultView.ToTable
            mydt1.DefaultView.RowFilter = ""

            For Each rowMST As DataRow In mydt2.Rows
                Dim byrow As DataRow
                Dim datax, Price As Object

                datax = rowMST("staffp")
                Price = rowMST("C09")

                byrow = mydt3.NewRow '新增資料列

                ' Base-currency amounts are turned into the sale currency; e.g. a price of 300 at
                ' a rate of 30 gives 10, rounded to PuC748 decimal places.
                If bydec匯率 <> 1 Then
                    datax = RoundS(datax / bydec匯率, PuC748)
                    Price = RoundS(Price / bydec匯率, PuC748)
                End If

                byrow("G2D") = "DL"
                byrow("G2Image") = Nothing
                '傳票編號
                byrow("C01") = rowMST("A01").ToString.Trim & ""
                '品名
                If Fun_App10.Trim(rowMST("GC01")) = "" Then
                    byrow("C01Name") = rowMST("C01") & ""
                Else
                    byrow("C01Name") = rowMST("C01") & ""
                End If

                ' Line quantity is the component's per-bundle amount times the service quantity,
                ' e.g. 2 per bundle times 3 services gives 6.
                byrow("C02") = CDbl(DEC_X(rowMST("fC01"))) * by服務數量
                '單位
                byrow("Unit") = Fun_App10.Trim(rowMST("Unit") & "")

                '未稅單價
                If by員工價 Then '員工成本價
                    ' Material lines carry no charge, so both unit prices are zero on either
                    ' branch.
                    byrow("C03") = 0
                    byrow("C04") = 0
                Else
                    byrow("C03") = 0
                    byrow("C04") = 0
                End If
                '含稅單價
                '6.折扣
                If CDbl(Price) <> 0 Then
                    byrow("C06") = 0
                Else
                    byrow("C06") = 0
                End If
                byrow("C07") = ""
                byrow("C08") = ""
                byrow("C10") = ""  'Common1名稱
                Select Case PuC327
                    Case "C"
                        byrow("C05") = ""             '業務
                        byrow("C05Name") = ""
                    Case "A"
                        byrow("C05") = "" & ComboC05.SelectedValue        '業務
                        byrow("C05Name") = ComboC05.Text & ""
                    Case Else
                        If Emp = "" Then '20230829
                            byrow("C05") = "" & ComboC05.SelectedValue        '業務
                            byrow("C05Name") = ComboC05.Text & ""
                        Else
                            ' A non-empty Emp must hold "code|name", because the name is read from
                            ' the second part of the split.
                            byrow("C05") = Emp.Split("|")(0) & "" '業務
                            byrow("C05Name") = Emp.Split("|")(1) & ""
                        End If
                End Select
                ' Return-sale forms keep the new row's kind and staff-price columns blank.
                If formx.Name <> "frmReturnSale" Then '20210515
                    byrow("kindid") = rowMST("kindid")               '業務種類
                    byrow("staffp") = datax
                End If

                byrow("C11") = ""
                byrow("C12") = ""
                Select Case PuC785
                    Case "A"
                        ' C13 is the sort key: an optional prefix taken from name, code or padded
                        ' short code, then ctime4 of the code's position in aRet. All components
                        ' of one bundle code share that same suffix.
                        byrow("C13") = byrow("C01Name").ToString.Trim & "`|&@" & ctime4(i + 1)
                    Case "C"
                        byrow("C13") = byrow("C01").ToString.Trim & "`|&@" & ctime4(i + 1)
                    Case "D"
                        byrow("C13") = AddZero(rowMST("short1"), 6).ToString.Trim & "`|&@" & ctime4(i + 1)
                    Case Else
                        byrow("C13") = ctime4(i + 1)
                End Select

                byrow("C14") = 0         '所得稅
                byrow("C15") = 0
                byrow("C16") = 0
                ' The "|" plus the service date or time from aRettime(i) marks which service this
                ' line belongs to. aRettime needs at least as many elements as aRet.
                byrow("G2Flag") = pub_服務用料 & Trim(rowMST("GC01") & "】") & Trim(rowMST("C01") & "") & "|" & Fun_App10.Trim(aRettime(i) & "")
                byrow("A03") = 0
                ' These columns are filled only when C25 exists at a position other than the
                ' first. DefAmt keeps the converted list price, since C03 and C04 are zero.
                If mydt3.Columns.IndexOf("C25") > 0 Then
                    byrow("C17") = ""   '服務單號
                    byrow("C17List") = ""
                    byrow("inv") = rowMST("inv")
                    byrow("ord") = rowMST("ord")
                    byrow("pur") = rowMST("pur")
                    byrow("DefAmt") = Price
                    byrow("C19") = "" '組合品號
                    byrow("C20") = ""  '組合單號
                    byrow("C21") = ""  '服務日期
                    byrow("C22") = ""  '數量
                    byrow("C23") = "" '服務品項02
                    byrow("C24") = 0 '組合鍵值
                    byrow("C25") = 0 'IDX
                End If

                If byleType提貨 Then
                    byrow("C03") = 0
                    byrow("C04") = 0
                    ' A pickup-voucher sale labels the line in the remark column C11.
                    byrow("C11") = fw("提貨券")
                End If
                byrow("free") = rowMST("free") '是否為贈品

                If mydt3.Columns.IndexOf("DisType") > 0 Then
                    byrow("DisType") = "Y"
                    byrow("DisCode") = ""
                    byrow("DisDelID") = ""
                    byrow("DedPoint") = 0
                    ' When the discount columns exist, this label replaces any pickup-voucher
                    ' remark set just above.
                    byrow("C11") = "【服務用料】" & Fun_App10.Trim(rowMST("C01") & "")
                End If

                If UBound(aRet) = 0 Then
                    ' The status text shows the item's price for a single bundle code and a count
                    ' for several. It is overwritten on each row, so the last row processed wins.
                    dec1 = byrow("C01Name") & " $" & FormatRound(byrow("C04"))
                Else
                    dec1 = byrow("C01Name") & fw("...共") & (UBound(aRet) + 1).ToString & fw("筆")
                End If

                ' The row goes to the top so that grid row 0 is the line just added, and the image
                ' step relies on that.
                mydt3.Rows.InsertAt(byrow, 0)
                '顯示圖片  
                If PubItemImageShow Then '20171117
                    Dim S1 As Object
                    ' The image file is looked up by the item code alone, with no extension, under
                    ' the application's Image folder.
                    S1 = Apppath & "\Image\Item" & mydt3.Rows(0)("C01")
                    If My.Computer.FileSystem.FileExists(S1) = True Then
                        Dim img As Byte() = My.Computer.FileSystem.ReadAllBytes(S1)
                        Dim ms As System.IO.MemoryStream = New MemoryStream(img)
                        ' The stream is not closed, because an image made by Image.FromStream
                        ' needs its stream to stay open.
                        DataGridView2.Rows(0).Cells(ItemColImage).Value = System.Drawing.Image.FromStream(ms)
                    Else
                        DataGridView2.Rows(0).Cells(ItemColImage).Value = My.Resources.NotImages
                    End If
                End If
            Next
            mydt2.Clear()
        Next

        '加總相同品號加總及計算數量
        clstable(mydt3, "C01")
        '排序
        set_salegrid_first(mydt3, DataGridView2, "C13")
        ' The merge step sums rows that share an item code, and the sort step orders the grid by
        ' C13, so grouped service lines stay together.
        mydt2.Clear() : mydt2.Dispose()

        If dec1 <> "" Then
            ' lcd1 is changed only when a row was actually added, so the caller's previous text
            ' survives an empty result.
            lcd1 = dec1
        End If
    End Sub

End Module
