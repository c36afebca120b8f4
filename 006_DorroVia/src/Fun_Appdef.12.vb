' Prints shipping labels for marketplace orders (Shopee, Yahoo auctions, Ruten) held in a
' DataTable, then shows a text log of the results. For each row, the C86 text is matched against
' platform and store-type markers, and its €-separated fields give the page count, name and extra
' fields. Each row's label PDF is fetched, the order is recorded in pub_dt_PDF_印出貨單成功, and, when
' PuC267 is "B", the order's shipping document is fetched too. All collected PDFs are then merged
' into one A4 or A6 file in the TEMP folder and sent to fun_prnPDF. MSG_print_end gathers one
' result line per order across the whole run.
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Security.Cryptography
Imports System.Threading

Partial Module Fun_Appdef
    ''' <summary>
    ''' Returns True when the merged PDF was written and printed. Returns False when any step
    ''' outside the per-order Try blocks fails, or when no PDF was produced; in both cases the log
    ''' is shown first.
    ''' </summary>
    Function fun_prn_蝦皮雅虎露天_貨運單(ByVal dt1 As DataTable) As Boolean
        '超取點
        Dim Href_Family As String
        Dim Href_OK As String
        Dim vIndex As Integer
        Dim Sampe_CName As String
        Dim PIC_流水號 As String
        Dim ezID As String
        ' Entries are merged in the order they are added here. PDF_Total counts them and is also
        ' the running position used for the page numbers in the log.
        Dim List_Pdf As New List(Of String)
        Dim PDF_Page As Integer
        Dim PDF_Total As Integer = 0
        Dim Page_num As Integer
        Dim MSG_print_end As New System.Text.StringBuilder
        Dim strErr As String = ""
        Dim tmpPDF_zipfile As String
        Dim PDF_ALL_Path As String
        Dim blnFileOK As Boolean
        Dim iCT As Integer = 0
        Dim i_X10 As Integer = 0
        Dim bt_notepad As Short
        Dim strIn As String = ""
        Dim Index As Integer = 0
        Dim ls_ShipTitle As String = ""
        Dim vMaxShopeeShipID As Integer = 0
        Application.DoEvents()
        Try
            ' Runs once on the whole table before any row is handled. Its strErr is not checked
            ' here.
            Call fun_shopee_列印處理(dt1, strErr)
            For Each dsRow As DataRow In dt1.Rows
                iCT = iCT + 1
                ' These per-row resets matter because ls_ShipTitle is not reset. A row that
                ' matches no marker keeps the previous row's title, but a zero PDF_Page or an
                ' empty PIC_流水號 makes it fall out of the Select below without a log line.
                PDF_Page = 0
                Sampe_CName = ""
                PIC_流水號 = ""
                Href_Family = ""
                Href_OK = ""
                ezID = Trim(dsRow("A01").ToString.Trim)
                vIndex = 0
                ' "(shopee_API)" does not contain the text "(shopee_)", so the two Shopee titles
                ' never match the same marker.
                If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 Then
                    ls_ShipTitle = "(shopee_API)"
                ElseIf dsRow("C86").ToString.Trim.IndexOf("(shopee_)") > -1 Then
                    ls_ShipTitle = "(shopee_)"
                ElseIf dsRow("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 Then
                    ls_ShipTitle = "(bidyahoo)"
                ElseIf dsRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 Then
                    ls_ShipTitle = "(ruten)"
                End If
                '蝦皮
                If pub_shopee_API_OK Then
                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(FamilyMart)") > -1 Then
                        ' C86 is split on "€": field 0 is the name, field 1 the page count, and
                        ' field 4 the extra value for the OKmart and shopee variants. For example,
                        ' "N€2€a€b€K" gives PDF_Page 2, Sampe_CName "N" and Href_OK "K". A missing
                        ' or non-numeric field throws outside the per-row Try, which ends the
                        ' whole batch in the outer Catch.
                        PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(FamilyMart)"
                        Href_OK = ""
                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(OKmart)") > -1 Then
                        PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(OKmart)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeeShopToShop)") > -1 Then
                        PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeeShopToShop)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)

                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeehomeToShop)") > -1 Then
                        PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeehomeToShop)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeeShopToUser)") > -1 Then
                        PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeeShopToUser)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If

                End If

                ' The 7-11 and Hi-Life blocks do not depend on pub_shopee_API_OK. Every block is a
                ' separate If, so when C86 carries several store markers, the last matching block
                ' sets the values.
                If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(7-11)") > -1 Then
                    PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                    Href_Family = "(7-11)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(shopee_API)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(Hi-Life)") > -1 Then
                    PDF_Page = CInt(dsRow("C86").ToString.Trim().Split("€")(1))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                    Href_Family = "(Hi-Life)"
                    Href_OK = ""
                End If

                If pub_shopee_API_OK Then
                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(FamilyMart)") > -1 Then
                        ' For "(shopee_)" rows, the page field passes through CDBL_X before CInt,
                        ' whereas "(shopee_API)" rows use CInt on the raw text.
                        PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(FamilyMart)"
                        Href_OK = ""
                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(OKmart)") > -1 Then
                        PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(OKmart)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If

                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeeShopToShop)") > -1 Then
                        PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeeShopToShop)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)

                    End If


                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeehomeToShop)") > -1 Then
                        PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeehomeToShop)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If


                    If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(shopeeShopToUser)") > -1 Then
                        PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                        PIC_流水號 = dsRow("SNO").ToString.Trim()
                        Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                        Href_Family = "(shopeeShopToUser)"
                        Href_OK = dsRow("C86").ToString.Trim().Split("€")(4)
                    End If


                End If

                If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(7-11)") > -1 Then
                    PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                    Href_Family = "(7-11)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(shopee_)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(Hi-Life)") > -1 Then
                    PDF_Page = CInt(CDBL_X(dsRow("C86").ToString.Trim().Split("€")(1)))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                    Href_Family = "(Hi-Life)"
                    Href_OK = ""
                End If

                '雅虎
                If dsRow("C86").ToString.Trim().IndexOf("(bidyahoo)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(FamilyMart)") > -1 Then
                    ' Yahoo rows take no page count and leave Sampe_CName empty. Only SNO is
                    ' carried, and an empty SNO skips the row later.
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(FamilyMart)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(bidyahoo)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(7-11)") > -1 Then
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(7-11)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(bidyahoo)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(Hi-Life)") > -1 Then
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(Hi-Life)"
                    Href_OK = ""
                End If

                '露天
                If dsRow("C86").ToString.Trim().IndexOf("(ruten)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(7-11)") > -1 Then
                    ' Ruten rows read field 3 of C86 into vIndex through CINT_X. Only the
                    ' FamilyMart case also takes the name from field 0.
                    vIndex = CINT_X(dsRow("C86").ToString.Trim().Split("€")(3))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(7-11)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(ruten)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(FamilyMart)") > -1 Then
                    vIndex = CINT_X(dsRow("C86").ToString.Trim().Split("€")(3))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = dsRow("C86").ToString.Trim().Split("€")(0)
                    Href_Family = "(FamilyMart)"
                    Href_OK = ""
                End If

                '-------------------------------------------------------------
                If dsRow("C86").ToString.Trim().IndexOf("(ruten)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(Hi-Life)") > -1 Then
                    vIndex = CINT_X(dsRow("C86").ToString.Trim().Split("€")(3))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(Hi-Life)"
                    Href_OK = ""
                End If

                If dsRow("C86").ToString.Trim().IndexOf("(ruten)") > -1 And dsRow("C86").ToString.Trim().IndexOf("(OKmart)") > -1 Then
                    vIndex = CINT_X(dsRow("C86").ToString.Trim().Split("€")(3))
                    PIC_流水號 = dsRow("SNO").ToString.Trim()
                    Sampe_CName = ""
                    Href_Family = "(OKmart)"
                    Href_OK = ""
                End If

                Select Case ls_ShipTitle
                    Case "(shopee_)", "(shopee_API)"
                        ' A zero page count covers both an unmatched store type and a page field
                        ' of 0.
                        If PDF_Page = 0 Then Exit Select '無可印頁數
                        Try
                            strIn = dsRow("訂單倉庫").ToString()
                            Call out_WHM_house_load(strIn, False) '載入出貨倉庫
                            tmpPDF_zipfile = ""
                            ' bt_notepad, vMaxShopeeShipID and Index are declared once outside the
                            ' loop and passed on every Shopee call, so they are not reset between
                            ' rows.
                            If prigetPDF_蝦皮貨運_V2(PDF_Page, Href_Family, Sampe_CName, PIC_流水號, Href_OK, tmpPDF_zipfile, strErr, bt_notepad, vMaxShopeeShipID, Index, dsRow("shopee_order_state") & "", dsRow("shopee_package_number") & "") = False Then
                                ' Setting Err.Description before Err.Raise(1) carries strErr into
                                ' the Catch below, which reads it back through Err.Description.
                                Err.Description = strErr
                                Err.Raise(1)
                            Else
                                ' The order is recorded as printed as soon as its label fetch
                                ' succeeds, before the optional shipping document step.
                                sub_Update_prn_物流單(ezID)
                                Dim dr As DataRow
                                dr = pub_dt_PDF_印出貨單成功.NewRow
                                dr.Item("OrderID") = ezID
                                pub_dt_PDF_印出貨單成功.Rows.Add(dr)
                            End If
                            ' With PuC267 = "B", the shipping document goes into List_Pdf ahead of
                            ' the label, so each order adds two entries. PuC365 = "B" picks the
                            ' general document generator; any other value picks the Shopee API
                            ' one.
                            If PuC267 = "B" Then '是否要一起印出'出貨單
                                Dim ls_pdf1 As String = ""
                                If PuC365 = "B" Then
                                    ' A failed fetch is retried once with the same arguments, and
                                    ' only a second failure raises.
                                    If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf1, strErr, False, False, False, "") Then
                                        If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf1, strErr, False, False, False, "") Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If
                                    End If
                                Else
                                    If Not prigetPDF_訂單出貨單_蝦皮API(pub_訂單_frmName, ezID, ls_pdf1, strErr) Then
                                        If Not prigetPDF_訂單出貨單_蝦皮API(pub_訂單_frmName, ezID, ls_pdf1, strErr) Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If
                                    End If
                                End If
                                '20220615
                                PDF_Total = PDF_Total + 1
                                List_Pdf.Add(ls_pdf1)
                            End If
                            PDF_Total = PDF_Total + 1
                            List_Pdf.Add(tmpPDF_zipfile)
                            ' With PuC265 = "B", four entries count as one page. For example,
                            ' PDF_Total 5 gives Math.Ceiling(1.25) = 2, so the log says page 2.
                            ' Otherwise each entry is its own page.
                            If PuC265.Trim = "B" Then
                                Page_num = Math.Ceiling(PDF_Total / 4)
                            Else
                                Page_num = PDF_Total
                            End If
                            MSG_print_end.AppendLine("【蝦皮】EZ訂單單號:" & ezID & " 印出於第" & Page_num & "頁")
                        Catch es As Exception
                            ' The log wording depends on the value bt_notepad holds after the
                            ' label call. Because it is not reset per row, a value left by an
                            ' earlier row can still select the wording here.
                            If bt_notepad = 9998 Then
                                MSG_print_end.AppendLine("【蝦皮】EZ訂單單號:" & ezID & " 蝦皮官網失敗，" & Err.Description)
                            ElseIf bt_notepad = 9999 Then
                                MSG_print_end.AppendLine("【蝦皮】EZ訂單單號:" & ezID & " 印出失敗，" & Err.Description)
                            Else
                                MSG_print_end.AppendLine("【蝦皮】EZ訂單單號:" & ezID & " 印出失敗，可能為蝦皮平台尚未準備好資料，請稍後再印")
                                MSG_print_end.AppendLine(Err.Description)
                            End If
                            MSG_print_end.AppendLine("")
                        End Try
                    Case "(bidyahoo)"
                        ' Yahoo rows are gated on the serial taken from SNO rather than on a page
                        ' count.
                        If PIC_流水號.Trim = "" Then Exit Select '無流水號
                        Try
                            strIn = dsRow("訂單倉庫").ToString()
                            Call out_WHM_house_load(strIn, False) '載入出貨倉庫
                            Dim tmp_pdf1 As String = ""
                            ' The Yahoo fetch needs only the store type and the serial.
                            If prigetPDF_雅虎拍賣(Href_Family, PIC_流水號, tmp_pdf1, strErr) = False Then
                                Err.Description = strErr
                                Err.Raise(1)
                            Else
                                sub_Update_prn_物流單(ezID)
                                Dim dr As DataRow
                                dr = pub_dt_PDF_印出貨單成功.NewRow
                                dr.Item("OrderID") = ezID
                                pub_dt_PDF_印出貨單成功.Rows.Add(dr)
                            End If

                            '商品多聯式出貨單
                            If PuC267 = "B" Then
                                Dim ls_pdf_1 As String = ""
                                If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf_1, strErr, False, False, False, "") Then
                                    If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf_1, strErr, False, False, False, "") Then
                                        Err.Description = strErr
                                        Err.Raise(1)
                                    End If
                                End If
                                PDF_Total = PDF_Total + 1
                                List_Pdf.Add(ls_pdf_1)
                            End If
                            PDF_Total = PDF_Total + 1
                            List_Pdf.Add(tmp_pdf1)

                            If PuC265.Trim = "B" Then
                                Page_num = Math.Ceiling(PDF_Total / 4)
                            Else
                                Page_num = PDF_Total
                            End If
                            MSG_print_end.AppendLine("【雅虎拍賣】EZ訂單單號:" & ezID & " 印出於第" & Page_num & "頁")
                        Catch es As Exception
                            MSG_print_end.AppendLine("【雅虎拍賣】EZ訂單單號:" & ezID & " 印出失敗")
                            MSG_print_end.AppendLine(Err.Description)
                            MSG_print_end.AppendLine("")
                        End Try
                    Case "(ruten)"
                        If PIC_流水號.Trim = "" Then Exit Select
                        Try
                            strIn = dsRow("訂單倉庫").ToString()
                            Call out_WHM_house_load(strIn, False) '載入出貨倉庫
                            Dim tmp_pdf1 As String = ""
                            ' The Ruten fetch also takes the name and vIndex read from C86 fields
                            ' 0 and 3.
                            If prigetPDF_露天貨運(Href_Family, PIC_流水號, Sampe_CName, vIndex, tmp_pdf1, strErr) = False Then
                                Err.Description = strErr
                                Err.Raise(1)
                            Else
                                sub_Update_prn_物流單(ezID)
                                Dim dr As DataRow
                                dr = pub_dt_PDF_印出貨單成功.NewRow
                                dr.Item("OrderID") = ezID
                                pub_dt_PDF_印出貨單成功.Rows.Add(dr)
                            End If
                            ' The same two-entries-per-order counting as in the Shopee case
                            ' applies here.
                            If PuC267 = "B" Then '是否要一起印出'出貨單
                                Dim ls_pdf_1 As String = ""
                                If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf_1, strErr, False, False, False, "") Then
                                    If Not prigetPDF_訂單出貨單(pub_訂單_frmName, ezID, ls_pdf_1, strErr, False, False, False, "") Then
                                        Err.Description = strErr
                                        Err.Raise(1)
                                    End If
                                End If
                                '20220615
                                PDF_Total = PDF_Total + 1
                                List_Pdf.Add(ls_pdf_1)
                            End If
                            PDF_Total = PDF_Total + 1
                            List_Pdf.Add(tmp_pdf1)
                            If PuC265.Trim = "B" Then
                                Page_num = Math.Ceiling(PDF_Total / 4)
                            Else
                                Page_num = PDF_Total
                            End If
                            MSG_print_end.AppendLine("【露天】EZ訂單單號:" & ezID & " 印出於第" & Page_num & "頁")
                        Catch es As Exception
                            MSG_print_end.AppendLine("【露天】EZ訂單單號:" & ezID & " 印出失敗")
                            MSG_print_end.AppendLine(Err.Description)
                            MSG_print_end.AppendLine("")
                        End Try
                End Select
                '避免當機幾秒顯示的js
                If iCT Mod 2 <> 0 Then
                    i_X10 = i_X10 + 1
                    If i_X10 >= 10 Then i_X10 = 0
                    Dim tmpStr1 As String = ""
                    For x1 = 0 To i_X10 Step 1
                        tmpStr1 = tmpStr1 & "."
                    Next
                    Application.DoEvents()
                End If
                ' Yields to the UI message loop after every row so the window keeps repainting
                ' during long batches.
                Application.DoEvents()
            Next
            Thread.Sleep(500)
            ' The timestamp goes down to milliseconds, so each run writes a new file in TEMP.
            PDF_ALL_Path = getDayyyyyMMddHHmmssfff() & ".pdf"
            tmpPDF_zipfile = Apppath & "\TEMP\" & PDF_ALL_Path
            blnFileOK = False
            ' With no collected PDFs, nothing is merged or printed, and the check after the log
            ' raises instead.
            If PDF_Total >= 1 Then
                Try
                    Dim myPDF As MemoryStream = Nothing
                    ' Only "A" gives an A4 portrait layout. Every other value, including "B" with
                    ' its four-per-page counting, uses A6 portrait.
                    Select Case PuC265
                        Case "A"
                            myPDF = New MemoryStream(PrintTools.Core.組合PDF(List_Pdf, PrintTools.Core.紙張尺寸.A4直印))
                        Case "C"
                            myPDF = New MemoryStream(PrintTools.Core.組合PDF(List_Pdf, PrintTools.Core.紙張尺寸.A6直印))
                        Case "D"
                            myPDF = New MemoryStream(PrintTools.Core.組合PDF(List_Pdf, PrintTools.Core.紙張尺寸.A6直印))
                        Case Else
                            myPDF = New MemoryStream(PrintTools.Core.組合PDF(List_Pdf, PrintTools.Core.紙張尺寸.A6直印))
                    End Select
                    Dim PDF_Length As Long = myPDF.Length
                    Dim PICStream As Stream = myPDF '打包的PDF
                    ' FileMode.Create replaces any existing file with the same name.
                    Dim webStream As Stream = New FileStream(tmpPDF_zipfile, FileMode.Create)
                    Dim bytesTransferred1 As Long = 0
                    Dim Buffer(1023) As Byte
                    ' Copies the merged PDF to the file in 1024-byte chunks until Read returns 0,
                    ' yielding to the UI between chunks.
                    Dim bytesRead As Integer = PICStream.Read(Buffer, 0, Buffer.Length)
                    Do While bytesRead > 0
                        bytesTransferred1 = bytesRead + bytesTransferred1
                        Application.DoEvents()
                        webStream.Write(Buffer, 0, bytesRead)
                        bytesRead = PICStream.Read(Buffer, 0, Buffer.Length)
                        Application.DoEvents()
                    Loop
                    webStream.Close()
                    PICStream.Close()
                    myPDF.Close()
                    blnFileOK = True
                Catch Exception As Exception
                    Err.Description = Err.Description
                    ' Re-raising sends any write failure to the outer Catch, so the function
                    ' returns False and nothing is printed.
                    Err.Raise(1)
                End Try
            End If
            ' blnFileOK is True only when the copy loop finished, so printing never runs on a
            ' partly written file.
            If blnFileOK Then
                ' fun_prnPDF receives the entry count together with the merged file path.
                If fun_prnPDF(PDF_Total, tmpPDF_zipfile, strErr) = False Then '印出PDF
                    Err.Description = strErr
                    Err.Raise(1)
                End If
            End If
            Try
                ' The log is shown here only when something printed. Errors from showing it are
                ' swallowed, so they cannot change the result.
                If MSG_print_end.Length > 0 AndAlso PDF_Total > 0 Then
                    Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), MSG_print_end)
                End If
            Catch ex As Exception
            End Try
            ' If every order failed or was skipped, PDF_Total is still 0. This raise sends control
            ' to the outer Catch, which shows the log with the error appended.
            If PDF_Total <= 0 Then
                Err.Description = "無任何可印出貨運單"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Every outer failure lands here: malformed C86 fields, file writing, printing, or
            ' nothing to print. The log built so far is shown before returning False.
            MSG_print_end.AppendLine(Err.Description)
            Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), MSG_print_end)
            Return False
        End Try
        ' True is returned even when some orders failed inside their own Try blocks, as long as at
        ' least one PDF was merged and printed.
        Return True
    End Function
End Module
