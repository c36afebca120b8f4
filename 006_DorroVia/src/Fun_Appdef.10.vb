' Prints shipping labels for a batch of order rows: one function handles Shopee rows and the other
' handles Yahoo auction rows. Each function reads the tags in the C86 column to pick a carrier and
' takes the ids it needs from the row. It then asks a per-row generator for a label PDF file name
' and, when PuC267 is "B", also an order shipping slip that is placed before the label. The
' collected file names are merged into one PDF sized by PuC265, written under Apppath\TEMP, and
' passed to fun_prnPDF. A failure on one row is logged and the loop moves on; an error outside a
' row returns False. Every successfully printed order is marked and added to pub_dt_PDF_印出貨單成功.
Imports MessagingToolkit.QRCode.Codec
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.Web
Imports System.Drawing
Imports EZTDLL
Imports EZInvoice
Imports EZTSlogic
Imports EINV.SDK
Imports EINV.SDK.MIG4xx
Imports ShopeeSdkV2
Imports System.Threading
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports EZTdwAES
Imports JalroTor
Imports PrintTools.Core

Partial Module Fun_Appdef


#Region "貨運單"

    ''' <summary>
    ''' Returns True once at least one page was produced and printed; otherwise it returns False
    ''' after showing the collected log through fun_sbTxtopen. Only rows whose C86 carries the
    ''' "(shopee_API)" or "(shopee_)" tag plus a known carrier tag are printed.
    ''' </summary>
    Public Function fun_prn_蝦皮_貨運單_V2(dt1 As DataTable) As Boolean
        ' File names of the generated PDFs, in print order; a slip, when present, comes directly
        ' before its label.
        Dim pub_Vector_多本出貨單 As New List(Of String)
        ' Non-zero only when a row matched a carrier tag; it gates all per-row work further down.
        Dim All_ID As Long = 0
        Dim ALL_StoreID As String = ""
        Dim All_name As String = ""
        Dim All_storename1 As String = ""
        Dim All_storename As String = ""
        Dim All_orderid As String = ""
        ' Counts files added to the list, not physical sheets; it feeds the page report and
        ' fun_prnPDF.
        Dim ck_page As Integer = 0
        Dim all_pdf_ok As Boolean = False
        Dim ck_page_index As Integer
        Dim sbb As New StringBuilder
        Dim PringPDF As String = ""
        Dim ic As Integer = 0
        Dim timec As Integer = 0
        ' Status code read by the row Catch to choose a message: 8888 is set here when the slip
        ' fails. It is also handed to the label generator.
        Dim shopeecount As Short = 0
        Dim ttime As DateTime = DateTime.Now
        Dim ttime2 As DateTime
        Dim ok_count As Integer = 0
        Dim err_count As Integer = 0
        Dim err_count_html As Integer = 0
        Application.DoEvents()
        Try
            ' Runs once on the whole table before any row is handled, and fills PringPDF as well.
            fun_shopee_列印處理(dt1, PringPDF)
            For Each dr As DataRow In dt1.Rows

                ic += 1
                ' The row fields are reset on each pass so a row with no matching tag cannot
                ' inherit the previous row's ids.
                All_ID = 0
                ALL_StoreID = ""
                All_name = ""
                All_storename1 = ""
                All_storename = ""
                All_orderid = ""
                ' These carriers are only recognised when pub_shopee_API_OK is set, while 7-11 and
                ' Hi-Life below are checked regardless of that flag.
                If pub_shopee_API_OK Then
                    ' C86 is treated as a "€"-separated list: field 0 feeds All_name and field 1
                    ' is the numeric id. If several carrier tags appear, the last matching block
                    ' wins because each one overwrites the same variables.
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then
                        ' The id text is converted to Long implicitly. Text that is not numeric,
                        ' or a C86 with fewer than two fields, throws here. That happens outside
                        ' the row Try, so the outer Catch ends the whole batch.
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(FamilyMart)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(OKmart)") > -1 Then
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(OKmart)"
                        ' OKmart is the only carrier that also reads field 4, so its C86 needs at
                        ' least five "€" fields.
                        All_storename1 = dr("C86").ToString.Trim.Split("€")(4)
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeShopToShop)") > -1 Then
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeShopToShop)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeehomeToShop)") > -1 Then
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeehomeToShop)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeShopToUser)") > -1 Then
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeShopToUser)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeKerry)") > -1 Then
                        All_ID = dr("C86").ToString.Trim.Split("€")(1)
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeKerry)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                End If
                ' Not inside the pub_shopee_API_OK check, so 7-11 rows print even when that flag
                ' is off.
                If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then
                    All_ID = dr("C86").ToString.Trim.Split("€")(1)
                    ALL_StoreID = dr("SNO").ToString.Trim
                    All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                    All_storename = "(7-11)"
                    All_storename1 = ""
                    All_orderid = dr("A01").ToString.Trim
                End If
                If dr("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And dr("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then
                    All_ID = dr("C86").ToString.Trim.Split("€")(1)
                    ALL_StoreID = dr("SNO").ToString.Trim
                    All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                    All_storename = "(Hi-Life)"
                    All_storename1 = ""
                    All_orderid = dr("A01").ToString.Trim
                End If


                ' Same carrier matching for the "(shopee_)" tag, which is a different substring
                ' from "(shopee_API)", so a row matches only one group. Here the id passes through
                ' CDBL_X instead of an implicit conversion.
                If pub_shopee_API_OK Then
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(FamilyMart)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(OKmart)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(OKmart)"
                        All_storename1 = dr("C86").ToString.Trim.Split("€")(4)
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeShopToShop)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeShopToShop)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeehomeToShop)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeehomeToShop)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeShopToUser)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeShopToUser)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                    If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(shopeeKerry)") > -1 Then
                        All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                        ALL_StoreID = dr("SNO").ToString.Trim
                        All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                        All_storename = "(shopeeKerry)"
                        All_storename1 = ""
                        All_orderid = dr("A01").ToString.Trim
                    End If
                End If
                If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then
                    All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                    ALL_StoreID = dr("SNO").ToString.Trim
                    All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                    All_storename = "(7-11)"
                    All_storename1 = ""
                    All_orderid = dr("A01").ToString.Trim
                End If
                If dr("C86").ToString.Trim.IndexOf("(shopee_)") > -1 And dr("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then
                    All_ID = CDBL_X(dr("C86").ToString.Trim.Split("€")(1))
                    ALL_StoreID = dr("SNO").ToString.Trim
                    All_name = dr("C86").ToString.Trim.Split("€")(0) '暫停這功能
                    All_storename = "(Hi-Life)"
                    All_storename1 = ""
                    All_orderid = dr("A01").ToString.Trim
                End If

                ' Rows without a recognised tag, or whose id field is 0, are skipped silently and
                ' are not counted or logged.
                If All_ID <> 0 Then
                    ' Each row has its own Try, so a failed row adds a message to sbb and the loop
                    ' continues with the next row.
                    Try
                        '出貨單

                        '各家物流單獨印

                        Call out_WHM_house_load(dr("訂單倉庫").ToString, False)
                        ' Counted before the label is generated, so ok_count includes rows that
                        ' fail afterwards.
                        ok_count += 1
                        Dim bc3_name As String = ""
                        ' On failure the generator leaves its error text in PringPDF. Err.Raise
                        ' turns that text into an exception whose message the Catch below reads
                        ' back through Err.Description.
                        If Not prigetPDF_蝦皮貨運_V2(All_ID, All_storename, All_name, ALL_StoreID, All_storename1, bc3_name, PringPDF, shopeecount, err_count, err_count_html, dr("shopee_order_state") & "", dr("shopee_package_number") & "") Then
                            Err.Description = PringPDF
                            Err.Raise(1)
                        Else
                            ' The order is marked as printed and recorded only when the row has an
                            ' order number.
                            If All_orderid.Trim <> "" Then
                                sub_Update_prn_物流單(All_orderid)

                                Dim dr1 As DataRow = pub_dt_PDF_印出貨單成功.NewRow
                                dr1("OrderID") = All_orderid
                                pub_dt_PDF_印出貨單成功.Rows.Add(dr1)
                            End If
                        End If


                        ' The slip is built after the label succeeded, so if it fails the success
                        ' record above remains, but neither file joins the list.
                        If PuC267 = "B" Then
                            Dim bc3_name1 As String = ""
                            ' PuC365 chooses between the general order slip and the Shopee API
                            ' slip. Either one gets a second attempt before the row is treated as
                            ' failed.
                            If PuC365 = "B" Then
                                If Not prigetPDF_訂單出貨單(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF, False, False, False, "") Then
                                    If Not prigetPDF_訂單出貨單(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF, False, False, False, "") Then

                                        ' Tells the Catch to report a slip failure rather than a
                                        ' label failure.
                                        shopeecount = 8888
                                        Err.Description = PringPDF

                                        Err.Raise(1)
                                    End If
                                End If
                            Else
                                If Not prigetPDF_訂單出貨單_蝦皮API(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF) Then
                                    If Not prigetPDF_訂單出貨單_蝦皮API(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF) Then

                                        shopeecount = 8888
                                        Err.Description = PringPDF

                                        Err.Raise(1)
                                    End If
                                End If
                            End If

                            ' The slip name is added before the label name, giving the page order
                            ' slip, then label.
                            ck_page += 1
                            pub_Vector_多本出貨單.Add(bc3_name1)
                        End If

                        ck_page += 1
                        pub_Vector_多本出貨單.Add(bc3_name)
                        If PuC265.Trim = "B" Then
                            ' With PuC265 "B" four files share a page, so the fifth file is
                            ' reported on page Ceiling(5/4) = 2; otherwise each file is its own
                            ' page.
                            ck_page_index = Math.Ceiling(ck_page / 4)
                        Else
                            ck_page_index = ck_page
                        End If
                        sbb.AppendLine("訂單單號:" & All_orderid + " 印出於第" & ck_page_index & "頁")
                    Catch ex As Exception
                        ' The message depends on shopeecount, which is not reset between rows, so
                        ' a code set by an earlier row remains in effect for later rows.
                        Select Case shopeecount
                            Case 8888

                                sbb.AppendLine("訂單單號:" & All_orderid + " 出貨單印出失敗，" & Err.Description)
                            Case 9999

                                sbb.AppendLine("訂單單號:" & All_orderid + " 印出失敗，" & Err.Description)
                            Case 9998

                                sbb.AppendLine("訂單單號:" & All_orderid + " 蝦皮官網失敗，" & Err.Description)
                            Case Else

                                sbb.AppendLine("訂單單號:" & All_orderid + " 印出失敗，可能為蝦皮平台尚未準備好資料，請稍後再印")
                                sbb.AppendLine(Err.Description)
                        End Select
                        sbb.AppendLine("")
                    End Try
                End If
                If ic Mod 2 <> 0 Then
                    timec += 1
                    If timec >= 10 Then
                        timec = 0
                    End If
                    Dim tims As String = ""
                    For i1 As Integer = 0 To timec
                        tims &= "."
                    Next

                End If
            Next
            ' A time-stamped name keeps each batch's merged PDF separate inside the TEMP folder.
            Dim TempPDF = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim TempPathSave = Apppath & "\TEMP\" & TempPDF
            all_pdf_ok = False
            ' The merge runs only when at least one file was collected; the empty case is reported
            ' further down.
            If ck_page >= 1 Then
                Dim time1 As DateTime = Date.Now
                Dim time2 As DateTime
                Try

                    Dim ms As MemoryStream = Nothing
                    ' "A" merges onto A4; every other value, "B" included, merges onto A6.
                    Select Case PuC265
                        Case "A"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A4))
                        Case "C"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                        Case "D"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                        Case Else
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                    End Select
                    Dim length = ms.Length
                    Dim inS As Stream = ms
                    ' FileMode.Create overwrites a file with the same name if one exists.
                    Dim outS As Stream = New FileStream(TempPathSave, FileMode.Create)
                    Dim total As Long = 0
                    ' The merged bytes are copied in 1024-byte chunks. DoEvents between chunks
                    ' lets the UI handle messages during the write.
                    Dim bs As Byte() = New Byte(1023) {}
                    Dim data As Integer = inS.Read(bs, 0, bs.Length)
                    Do Until data <= 0
                        total = data + total
                        Application.DoEvents()
                        outS.Write(bs, 0, data)
                        data = inS.Read(bs, 0, bs.Length)
                        Application.DoEvents()
                    Loop
                    outS.Close()
                    inS.Close()
                    ms.Close()
                    ' Set only after all streams are closed, so printing never starts on a partly
                    ' written file.
                    all_pdf_ok = True
                    time2 = Date.Now
                Catch ex As Exception
                    ' Raises again with the same text so the outer Catch logs it and returns
                    ' False.
                    Err.Description = Err.Description
                    Err.Raise(1)

                End Try
            End If
            If all_pdf_ok Then
                If PuC265.Trim = "B" Then
                    ck_page_index = Math.Ceiling(ck_page / 4)
                Else
                    ck_page_index = ck_page
                End If
                ' Receives the file count together with the path; on failure PringPDF holds the
                ' error text, which is raised to the outer Catch.
                If Not fun_prnPDF(ck_page, TempPathSave, PringPDF) Then
                    Err.Description = PringPDF
                    Err.Raise(1)
                End If
            End If

            ' Errors while showing the summary are swallowed, so they cannot turn a printed batch
            ' into a False result.
            Try
                If ck_page > 0 Then
                    If sbb.Length > 0 Then
                        ttime2 = DateTime.Now
                        ' The "hh" format gives a 12-hour hour with no AM/PM marker. The order
                        ' count is ok_count, which counts attempts.
                        fun_sbTxtopen("以下資料列印貨運單資訊!!" & vbNewLine _
                                & vbNewLine _
                                & "起始時間:" & ttime.ToString("yyyy/MM/dd hh:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & vbNewLine _
                                & "結束時間:" & ttime2.ToString("yyyy/MM/dd hh:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & vbNewLine _
                                & "總花費秒數:" & DateDiff(DateInterval.Second, ttime, ttime2) & vbNewLine _
                                & "訂單數:" & ok_count.ToString, sbb)
                    End If
                End If
            Catch ex As Exception

            End Try


            ' Raised after the summary step so that an empty batch reaches the outer Catch and
            ' returns False with this message.
            If ck_page <= 0 Then
                Err.Description = "無任何可印出貨運單"
                Err.Raise(1)
            End If
        Catch ex As Exception

            ' Any error raised in the function ends here: its text is appended to the per-row log
            ' and the whole log is shown before returning False.
            sbb.AppendLine(Err.Description)
            fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbb)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Yahoo auction version of the same flow: a row qualifies by the "(bidyahoo)" tag plus the
    ''' FamilyMart, 7-11 or Hi-Life tag, and by a non-blank SNO. It returns True only when pages
    ''' were produced and printed.
    ''' </summary>
    Public Function fun_prn_雅虎拍賣_貨運單(dt1 As DataTable) As Boolean
        Dim pub_Vector_多本出貨單 As New List(Of String)
        Dim All_StoreID As String = ""
        Dim All_storename As String = ""
        Dim All_orderid As String = ""
        Dim ck_page As Integer = 0
        Dim all_pdf_ok As Boolean = False
        Dim ck_page_index As Integer
        Dim sbb As New StringBuilder
        Dim PringPDF As String = ""
        Dim ic As Integer = 0
        Dim timec As Integer = 0
        Try

            For Each dr As DataRow In dt1.Rows
                ic += 1
                ' Cleared on each pass so a non-matching row is skipped instead of reusing the
                ' previous row's store id.
                All_StoreID = ""
                All_storename = ""
                All_orderid = ""

                ' Only the tags are read from C86; the label generator gets the carrier tag and
                ' SNO, and no id is parsed from C86.
                If dr("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And dr("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then
                    All_StoreID = dr("SNO").ToString.Trim
                    All_storename = "(FamilyMart)"
                    All_orderid = dr("A01").ToString.Trim
                End If
                If dr("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And dr("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then
                    All_StoreID = dr("SNO").ToString.Trim
                    All_storename = "(7-11)"
                    All_orderid = dr("A01").ToString.Trim
                End If
                If dr("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And dr("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then
                    All_StoreID = dr("SNO").ToString.Trim
                    All_storename = "(Hi-Life)"
                    All_orderid = dr("A01").ToString.Trim
                End If

                ' The gate is a non-blank SNO, so a row with a matching tag but an empty SNO is
                ' skipped without a log line.
                If All_StoreID.Trim <> "" Then
                    Try

                        '出貨單
                        Call out_WHM_house_load(dr("訂單倉庫").ToString, False)
                        Dim bc3_name As String = ""
                        ' PringPDF carries the error text back when the generator fails.
                        If Not prigetPDF_雅虎拍賣(All_storename, All_StoreID, bc3_name, PringPDF) Then
                            Err.Description = PringPDF
                            Err.Raise(1)
                        Else
                            ' Unlike the Shopee version, this runs even when the order number is
                            ' blank.
                            sub_Update_prn_物流單(All_orderid)

                            Dim dr1 As DataRow = pub_dt_PDF_印出貨單成功.NewRow
                            dr1("OrderID") = All_orderid
                            pub_dt_PDF_印出貨單成功.Rows.Add(dr1)
                        End If


                        ' The slip is tried twice through the general order slip builder only;
                        ' there is no API variant here.
                        If PuC267 = "B" Then
                            Dim bc3_name1 As String = ""
                            If Not prigetPDF_訂單出貨單(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF, False, False, False, "") Then
                                If Not prigetPDF_訂單出貨單(pub_訂單_frmName, All_orderid, bc3_name1, PringPDF, False, False, False, "") Then

                                    Err.Description = PringPDF

                                    Err.Raise(1)
                                End If
                            End If

                            ck_page += 1
                            pub_Vector_多本出貨單.Add(bc3_name1)
                        End If
                        ' As in the Shopee flow, the slip comes before its label in the list, and
                        ' the reported page assumes four files per page when PuC265 is "B".
                        ck_page += 1
                        pub_Vector_多本出貨單.Add(bc3_name)
                        If PuC265.Trim = "B" Then
                            ck_page_index = Math.Ceiling(ck_page / 4)
                        Else
                            ck_page_index = ck_page
                        End If
                        sbb.AppendLine("訂單單號:" & All_orderid + " 印出於第" & ck_page_index & "頁")
                    Catch ex As Exception
                        ' Only a generic failure line plus the raised text is logged, since no
                        ' status code is tracked here.
                        sbb.AppendLine("訂單單號:" & All_orderid + " 印出失敗")
                        sbb.AppendLine(Err.Description)
                    End Try
                End If
                If ic Mod 2 <> 0 Then
                    timec += 1
                    If timec >= 10 Then
                        timec = 0
                    End If
                    Dim tims As String = ""
                    For i1 As Integer = 0 To timec
                        tims &= "."
                    Next
                    Application.DoEvents()
                End If
                ' Called on each row, so the UI keeps handling messages during long batches.
                Application.DoEvents()
            Next
            ' Blocks the calling thread for half a second before the merge starts.
            Thread.Sleep(500)
            Dim TempPDF = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim TempPathSave = Apppath & "\TEMP\" & TempPDF
            all_pdf_ok = False
            If ck_page >= 1 Then
                Try

                    Dim ms As MemoryStream = Nothing
                    ' The size selection matches the Shopee version: "A" gives A4 and anything
                    ' else gives A6.
                    Select Case PuC265
                        Case "A"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A4))
                        Case "C"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                        Case "D"
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                        Case Else
                            ms = New MemoryStream(組合PDF(pub_Vector_多本出貨單, 紙張尺寸.A6))
                    End Select
                    Dim length = ms.Length
                    Dim inS As Stream = ms
                    Dim outS As Stream = New FileStream(TempPathSave, FileMode.Create)
                    Dim total As Long = 0
                    Dim bs As Byte() = New Byte(1023) {}
                    Dim data As Integer = inS.Read(bs, 0, bs.Length)
                    ' The copy stops when Read returns 0 at the end of the memory stream.
                    Do Until data <= 0
                        total = data + total
                        Application.DoEvents()
                        outS.Write(bs, 0, data)
                        data = inS.Read(bs, 0, bs.Length)
                        Application.DoEvents()
                    Loop
                    outS.Close()
                    inS.Close()
                    ms.Close()
                    ' Printing below runs only when the whole file was written without an
                    ' exception.
                    all_pdf_ok = True

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)

                End Try
            End If
            If all_pdf_ok Then
                If PuC265.Trim = "B" Then
                    ck_page_index = Math.Ceiling(ck_page / 4)
                Else
                    ck_page_index = ck_page
                End If
                ' Failure text from fun_prnPDF is raised to the outer Catch, which shows it and
                ' returns False.
                If Not fun_prnPDF(ck_page, TempPathSave, PringPDF) Then
                    Err.Description = PringPDF
                    Err.Raise(1)
                End If
            End If

            Try
                ' The summary has no timing or counts here and is shown only when something was
                ' printed and logged. Errors while showing it are ignored.
                If sbb.Length > 0 AndAlso ck_page > 0 Then
                    fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbb)
                End If
            Catch ex As Exception

            End Try

            ' An empty batch is turned into an error so the caller gets False along with this
            ' message.
            If ck_page <= 0 Then
                Err.Description = "無任何可印出貨運單"
                Err.Raise(1)
            End If
        Catch ex As Exception

            ' Collects the fatal message after any per-row lines and shows the combined log before
            ' returning False.
            sbb.AppendLine(Err.Description)
            fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbb)

            Return False
        End Try
        Return True
    End Function

#End Region

End Module
