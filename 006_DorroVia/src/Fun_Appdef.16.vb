' Downloads a Shopee waybill PDF for one order through the ShopeeSdkV2 client and saves it under
' the TEMP folder of Fun_Days.Apppath. prigetPDF_蝦皮貨運_V2 first validates the carrier code and the
' order and waybill numbers. It then fetches the order status and package number through
' pri_CkShopee_order_status when the caller did not supply them. Next it checks or creates the
' shipping document on Shopee, calls the carrier's PDF generator, retries once when the PDF is too
' small, and copies the bytes to disk. Results go back only through ByRef arguments: the file
' path, error text, an internal error code, and running second counters for the API phase and the
' print phase.
Imports System.IO
Partial Module Fun_Appdef

    ''' <summary>
    ''' Minimum acceptable PDF size in bytes: a generated stream whose length is less than or equal
    ''' to this value is regenerated once and then rejected.
    ''' </summary>
    Public pub_PDFchacksize As Int64
    ''' <summary>
    ''' Text appended to the "too small" error message; it is only displayed and never compared
    ''' against anything.
    ''' </summary>
    Public pub_PDFchackName As String

    '這個函是用來svr and clt
    Private Function prigetPDF_蝦皮貨運_V2(ByVal int蝦皮商店_V2 As Int64, ByVal str超商貨運 As String, ByVal str平台單號 As String, ByVal str貨運單號 As String, ByVal str賣家手機3碼 As String, ByRef refstr檔案暫存位置 As String, ByRef referrmessage As String, ByRef refinterrID As String, ByRef refspploadt As Integer, ByRef refsppprnt As Integer, ByVal by_sp_order_status As String, ByVal by_sp_package_number As String) As Boolean
        '----------------------------------------
        '@int蝦皮商店_V2,準備使用世界上最好的API
        '@str超商貨運, 00:非正常,01:全家普通, 02:全家冷凍, 03:全家冷藏, 31:711普通, 32 711冷凍 ,33 711冷藏
        '@str平台單號, 訂單編號(由蝦皮提供)

        '□@str貨運單號
        '全家純數字8碼
        '711貨運單號格式為14碼的數字
        '從 出貨單管理系統 API匯入資料進來 是 PrnBy_area_code = e(0).area_code, o_delivery_num = e(0).txno

        '@refstr檔案暫存位置, 傳出產生後的檔案位置
        '@refinterrID, 傳回程式自定義內部錯誤代碼
        referrmessage = ""
        ' The ByRef outputs are reset first so a caller reusing variables across orders never sees
        ' a previous order's path, message or code.
        refstr檔案暫存位置 = ""
        refinterrID = 0
        ' While this stays True, the Catch block appends the file path to the error text;
        ' validation and status failures set it to False so only their own message is reported.
        Dim blsexit As Boolean = True
        ' The file name comes from the current time as formatted by Fun_Days, so each call
        ' normally writes a new file under TEMP.
        Dim str檔案 As String = Fun_Days.getDayyyyyMMddHHmmssfff() & ".pdf"
        '將檔案放到暫存
        Dim str路徑檔案 As String = Fun_Days.Apppath & "\TEMP\" & str檔案
        ' The path is handed back before any work is done, so the caller receives it even when the
        ' function returns False.
        refstr檔案暫存位置 = str路徑檔案
        Try
            Dim objClientV2 As ShopeeSdkV2.Client = Nothing
            ' A failed token request is re-raised with the token function's message; blsexit is
            ' still True here, so the reported text also carries the path.
            If Not fun_蝦皮AsscessToken(objClientV2, Fun_AppAPI.pub_E蝦皮_EZID_V2, int蝦皮商店_V2, Fun_AppAPI.pub_E蝦皮_EZkey_V2, referrmessage) Then
                Err.Description = referrmessage
                ' Err.Raise without a description reuses the Err.Description just assigned, which
                ' is how every message in this function reaches the Catch block.
                Err.Raise(1)
            End If

            '蝦皮純碼
            'shopeeShopToUser
            'shopeeShopToShop
            'shopeeKerry
            'shopeehomeToShop
            '全家純碼
            'FamilyMart
            '711純碼
            '7-11
            '萊爾富純碼
            'Hi-Life
            'OK到店
            'OKmart
            'SHIPPED(出貨)屬於別店單子
            Select Case str超商貨運
                ' Carrier codes must include the parentheses, as in "(FamilyMart)"; a bare
                ' "FamilyMart" falls through to Case Else and is rejected.
                Case "(FamilyMart)"
                    If str平台單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "全家_平台單號空白"
                        Err.Raise(1)
                    End If
                    If str貨運單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "全家_貨運單號空白"
                        Err.Raise(1)
                    End If
                    '做成PDF
                Case "(7-11)"
                    ' 7-11 and Hi-Life only check the waybill number here, but the shared checks
                    ' after this Select still require the order number as well.
                    If str貨運單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "711_貨運單號空白"
                        Err.Raise(1)
                    End If
                Case "(Hi-Life)"
                    If str貨運單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "萊爾富_貨運單號空白"
                        Err.Raise(1)
                    End If
                Case "(OKmart)"
                    If str平台單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "蝦皮OK店到店_平台單號空白"
                        Err.Raise(1)
                    End If
                    If str貨運單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "蝦皮OK店到店_貨運單號空白"
                        Err.Raise(1)
                    End If
                Case "(shopeeShopToShop)", "(shopeehomeToShop)", "(shopeeShopToUser)", "(shopeeKerry)"
                    If str平台單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "蝦皮店到店_蝦皮宅配_店到家宅配_平台單號空白"
                        Err.Raise(1)
                    End If
                    If str貨運單號.Trim = "" Then
                        blsexit = False
                        Err.Description = "蝦皮店到店_蝦皮宅配_店到家宅配_貨運單號空白"
                        Err.Raise(1)
                    End If
                    '做成PDF
                Case Else
                    blsexit = False
                    Err.Description = "超商貨運,非正常無法處理。"
                    Err.Raise(1)
            End Select
            ' These checks apply to every carrier, so no order reaches the API unless both numbers
            ' are non-blank after trimming.
            If str平台單號.Trim = "" Then
                blsexit = False
                Err.Description = "平台單號空白!!無法處理"
                Err.Raise(1)
            End If
            If str貨運單號.Trim = "" Then
                blsexit = False
                Err.Description = "貨運單號空白!!無法處理"
                Err.Raise(1)
            End If

            '20230402改為蝦皮V2
            Dim str出貨狀態 As String = ""
            Dim date起動單號 As DateTime
            Dim date再動單號 As DateTime
            ' date起動單號 and date再動單號 bracket the Shopee status and document calls; the difference
            ' in whole seconds is added to refspploadt, so the caller can total it over many
            ' orders.
            date起動單號 = Date.Now
            ' When Fun_Days.pub_shopee_API_OK is False, the status check and document check are
            ' skipped, str出貨狀態 stays empty, and the PDF is generated with no shipped-status block.
            If Fun_Days.pub_shopee_API_OK = True Then
                Dim strsp_package_number As String = ""
                str出貨狀態 = by_sp_order_status
                strsp_package_number = by_sp_package_number
                ' A caller that already knows the order status passes it in to avoid a
                ' GetOrderDetail round trip; the package number is then taken as given, even if
                ' blank.
                If str出貨狀態.Trim = "" Then
                    If pri_CkShopee_order_status(objClientV2, str平台單號, str出貨狀態, strsp_package_number, referrmessage) = False Then
                        ' Code 9998 marks a Shopee API failure, either from the status lookup here
                        ' or from CreateShippingDocument below.
                        refinterrID = 9998
                        Err.Description = referrmessage
                        Err.Raise(1)
                    End If
                End If
                Dim output As New ShopeeSdkV2.Models.Logistics.GetShippingDocumentResult.GetShippingDocumentResultResponse
                Dim _packages As New List(Of ShopeeSdkV2.Models.Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest.Order)

                Dim orderTemp As New ShopeeSdkV2.Models.Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest.Order(str平台單號, strsp_package_number)
                _packages.Add(orderTemp)
                Dim strget_shippng_status As String = ""
                output = objClientV2.GetShippingDocumentResult(_packages)
                ' Any error from GetShippingDocumentResult leads to a CreateShippingDocument
                ' request for the same order, package and waybill; only an error from that second
                ' call stops the function, and the result-list check below is then skipped.
                If Fun_App10.Trim(output.error) <> "" Then
                    '再建立一次包裹,避免出貨單不會出
                    Dim _CreatePackages As New List(Of ShopeeSdkV2.Models.Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order)
                    Dim Create_orderTemp As New ShopeeSdkV2.Models.Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order(str平台單號, strsp_package_number, str貨運單號)
                    _CreatePackages.Add(Create_orderTemp)
                    Dim Create_output As New ShopeeSdkV2.Models.Logistics.CreateShippingDocument.CreateShippingDocumentResponse
                    Create_output = objClientV2.CreateShippingDocument(_CreatePackages)
                    If Fun_App10.Trim(Create_output.error) <> "" Then
                        refinterrID = 9998
                        Err.Description = "Shopee error:" & Create_output.message
                        Err.Raise(1)
                    End If
                Else
                    ' Only the entry whose order_sn and package_number both match, trimmed and
                    ' case-insensitive, is examined; a FAILED status there stops with code 9999,
                    ' and any other status lets PDF generation proceed.
                    For iShopee = 0 To output.response.result_list.Count - 1
                        If Fun_App10.Trim(output.response.result_list(iShopee).order_sn).ToUpper = str平台單號.Trim.ToUpper Then
                            If Fun_App10.Trim(output.response.result_list(iShopee).package_number).ToUpper = strsp_package_number.Trim.ToUpper Then
                                strget_shippng_status = output.response.result_list(iShopee).status
                                If strget_shippng_status = "FAILED" Then
                                    blsexit = False
                                    refinterrID = 9999
                                    Err.Description = "蝦皮貨運單狀態:FAILED(失敗)，請上蝦皮官方查詢。"
                                    Err.Raise(1)
                                End If
                            End If
                        End If
                    Next iShopee
                End If
            End If
            date再動單號 = Date.Now
            ' DateDiff with DateInterval.Second adds whole seconds, so sub-second API phases can
            ' add 0.
            refspploadt += DateDiff(DateInterval.Second, date起動單號, date再動單號)
            date起動單號 = Date.Now

            Dim objstrem As MemoryStream = Nothing

            '系統方案為(Shopee IMS aio)、出貨單管理系統
            'shopee IMS aio作法
            Select Case (str超商貨運)
                ' PuC319, PuC317 and PuC318 choose, per carrier, between the bulk-logistics PDF
                ' keyed by order number (value "A") and the carrier's own PDF keyed by waybill
                ' number (any other value).
                Case "(FamilyMart)"
                    If Fun_Days.PuC319 = "A" Then
                        '以訂單號
                        objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                    Else
                        '以貨運單號
                        objstrem = New MemoryStream(objClientV2.產生全家出貨單PDF(str貨運單號))
                    End If
                Case "(7-11)"
                    '出貨單管理系統 API
                    If Fun_Days.PuC317 = "A" Then
                        '以訂單號
                        objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                    Else
                        '以貨運單號
                        objstrem = New MemoryStream(objClientV2.產生711出貨單PDF(str貨運單號))
                    End If
                Case "(Hi-Life)"
                    '出貨單管理系統 API
                    If Fun_Days.PuC318 = "A" Then
                        '以訂單號
                        objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                    Else
                        '以貨運單號
                        objstrem = New MemoryStream(objClientV2.產生萊爾富出貨單PDF(str貨運單號))
                    End If
                Case "(OKmart)"
                    '出貨單管理系統 API
                    '狀態為SHIPPED,COMPLETED不能印出
                    If str出貨狀態 = "SHIPPED" Or str出貨狀態 = "COMPLETED" Then
                        blsexit = False
                        refinterrID = 9999
                        Err.Description = "蝦皮店到店,已出貨無法列印."
                        Err.Raise(1)
                    Else
                        objstrem = New MemoryStream(objClientV2.產生OK店到店出貨單PDF(str平台單號))
                    End If
                Case "(shopeeShopToShop)"
                    '狀態為SHIPPED,COMPLETED不能印出
                    '出貨單管理系統 API
                    If str出貨狀態 = "SHIPPED" Or str出貨狀態 = "COMPLETED" Then
                        blsexit = False
                        refinterrID = 9999
                        Err.Description = "蝦皮店到店,已出貨無法列印."
                        Err.Raise(1)
                    Else
                        objstrem = New MemoryStream(objClientV2.產生蝦皮店到店出貨單PDF(str平台單號))
                    End If
                ' The home-to-shop, shop-to-user and Kerry cases all use the same shop-to-shop
                ' generator as the case above and differ only in their error text.
                Case "(shopeehomeToShop)"
                    '狀態為SHIPPED,COMPLETED不能印出
                    If str出貨狀態 = "SHIPPED" Or str出貨狀態 = "COMPLETED" Then
                        blsexit = False
                        refinterrID = 9999
                        Err.Description = "蝦皮宅配,已出貨無法列印."
                        Err.Raise(1)
                    Else
                        objstrem = New MemoryStream(objClientV2.產生蝦皮店到店出貨單PDF(str平台單號))
                    End If
                Case "(shopeeShopToUser)", "(shopeeKerry)"
                    '狀態為SHIPPED,COMPLETED不能印出
                    If str出貨狀態 = "SHIPPED" Or str出貨狀態 = "COMPLETED" Then
                        blsexit = False
                        refinterrID = 9999
                        Err.Description = "店到家宅配,已出貨無法列印."
                        Err.Raise(1)
                    Else
                        objstrem = New MemoryStream(objClientV2.產生蝦皮店到店出貨單PDF(str平台單號))
                    End If
            End Select
            ' The thread pauses 100 ms after generation, before the size check.
            System.Threading.Thread.Sleep(100)
            ' A PDF no larger than pub_PDFchacksize is generated once more with the same
            ' generator. For example, with a threshold of 1000 and a first result of 800 bytes, a
            ' second result of 1200 bytes is accepted and one of 900 bytes raises the error below.
            ' The retry does not repeat the shipped-status check.
            If objstrem.Length <= pub_PDFchacksize Then
                Select Case (str超商貨運)
                    Case "(FamilyMart)"
                        If Fun_Days.PuC319 = "A" Then
                            '以訂單號
                            objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                        Else
                            objstrem = New MemoryStream(objClientV2.產生全家出貨單PDF(str貨運單號))
                        End If
                    Case "(7-11)"
                        '出貨單管理系統 API
                        If Fun_Days.PuC317 = "A" Then
                            '以訂單號
                            objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                        Else
                            '以貨運單號
                            objstrem = New MemoryStream(objClientV2.產生711出貨單PDF(str貨運單號))
                        End If
                    Case "(Hi-Life)"
                        '出貨單管理系統 API
                        If Fun_Days.PuC318 = "A" Then
                            '以訂單號
                            objstrem = New MemoryStream(objClientV2.產生蝦皮大宗物流出貨單PDF(str平台單號))
                        Else
                            '以貨運單號
                            objstrem = New MemoryStream(objClientV2.產生萊爾富出貨單PDF(str貨運單號))
                        End If
                    Case "(OKmart)"
                        '出貨單管理系統 API
                        objstrem = New MemoryStream(objClientV2.產生OK店到店出貨單PDF(str平台單號))
                    Case "(shopeeShopToShop)", "(shopeehomeToShop)", "(shopeeShopToUser)", "(shopeeKerry)"
                        '出貨單管理系統 API
                        objstrem = New MemoryStream(objClientV2.產生蝦皮店到店出貨單PDF(str平台單號))
                End Select
                System.Threading.Thread.Sleep(100)

            End If
            ' After the single retry, a still-undersized stream fails with blsexit True, so the
            ' message also carries the intended file path.
            If objstrem.Length <= pub_PDFchacksize Then
                Err.Description = "印出失敗,檔案無法取得小於" & pub_PDFchackName
                Err.Raise(1)
            End If
            Dim intlenghtten As Int64 = objstrem.Length
            Dim inStream As Stream = objstrem
            ' FileMode.Create overwrites any existing file with the same time-based name.
            Dim outStream As Stream = New FileStream(str路徑檔案, FileMode.Create)
            Dim k As Int64 = 0
            ' The copy runs in 1024-byte chunks with Application.DoEvents around each write, so
            ' the Windows Forms message loop keeps running during large writes.
            Dim buffer() As Byte = New Byte(1023) {}
            Dim bytesRead As Integer = inStream.Read(buffer, 0, buffer.Length)
            Do While bytesRead > 0
                k += bytesRead
                Windows.Forms.Application.DoEvents()
                outStream.Write(buffer, 0, bytesRead)
                bytesRead = inStream.Read(buffer, 0, buffer.Length)
                Windows.Forms.Application.DoEvents()
            Loop
            ' The output stream is closed before the function returns True, so the file is
            ' complete once the caller receives the path.
            outStream.Close()
            inStream.Close()
            objstrem.Close()
            date再動單號 = Date.Now
            ' The second timer restarted after the API phase covers PDF generation, the retry and
            ' the disk write, and the elapsed whole seconds are added to refsppprnt.
            refsppprnt += DateDiff(DateInterval.Second, date起動單號, date再動單號)
            prigetPDF_蝦皮貨運_V2 = True
        Catch ex As Exception
            ' Errors thrown by the SDK or by file I/O, rather than by Err.Raise, also land here
            ' with blsexit True.
            If blsexit = False Then
                referrmessage = Err.Description
            Else
                referrmessage = Err.Description & Space(2) & str路徑檔案
            End If
            prigetPDF_蝦皮貨運_V2 = False
            '失敗，下一單
        End Try

    End Function

    '蝦皮_原作運單無貨運單號,出貨單取回
    Private Function pri_CkShopee_order_status(ByRef obj_clientV2 As ShopeeSdkV2.Client, ByVal by_蝦皮單號 As String, ByRef ref_order_status As String, ByRef ref_package_number As String, ByRef referrmsg As String) As Boolean
        ' All outputs are cleared first, so on failure the caller sees empty status and package
        ' number rather than stale values.
        ref_order_status = ""
        referrmsg = ""
        ref_package_number = ""
        Try
            '20230329查訂單
            Dim orderDetailResponse As New ShopeeSdkV2.Models.Order.GetOrderDetail.GetOrderDetailResponse()
            Dim orderDetail As New ShopeeSdkV2.Models.Order.GetOrderDetail.GetOrderDetailResponse._Response.Order()
            ' GetOrderDetail takes an array of order numbers; a one-element array is used to query
            ' just this order.
            Dim _orderSNList As String() = New String(0) {}
            _orderSNList(0) = by_蝦皮單號
            orderDetailResponse = obj_clientV2.GetOrderDetail(_orderSNList)
            ' The status and package are read only when the response's error field is blank after
            ' trimming; otherwise Shopee's message is raised and returned through referrmsg.
            If Fun_App10.Trim(orderDetailResponse.error) = "" Then
                ' If several orders come back, each one overwrites ref_order_status, so the last
                ' order's status is the one returned.
                For j = 0 To orderDetailResponse.response.order_list.Count - 1
                    orderDetail = orderDetailResponse.response.order_list(j)
                    '訂單狀態 
                    '未付款 UNPAID,"準備出貨 READY_TO_SHIP
                    '處理中 PROCESSED"
                    '已出貨 SHIPPED,包裹已出貨時就會有貨運單號了!!
                    '已送達 TO_RETURN
                    '待評價 COMPLETED
                    '已完成 CANCELLED 買家在訂單完成前取消訂單 IN_CANCEL 買家有意願取消訂單
                    '退貨/退款 INVOICE_PENDING 未使用
                    ref_order_status = orderDetail.order_status
                    Dim listPackage As New List(Of ShopeeSdkV2.Models.Order.GetOrderDetail.GetOrderDetailResponse._Response.Order.Package)
                    listPackage = orderDetail.package_list
                    ' ref_package_number keeps the last non-blank package number across all
                    ' packages and orders; if every package number is blank it stays empty, and
                    ' the caller still gets True.
                    For jj = 0 To listPackage.Count - 1
                        If Fun_App10.Trim(listPackage(jj).package_number) <> "" Then
                            ref_package_number = listPackage(jj).package_number
                        End If
                    Next jj
                Next j
            Else
                Err.Description = "Shopee error:" & orderDetailResponse.message
                Err.Raise(1)
            End If
            pri_CkShopee_order_status = True
        Catch ex As Exception
            ' The Catch block returns the message set before Err.Raise, or the description of any
            ' exception the SDK throws, and returns False.
            referrmsg = Err.Description
            pri_CkShopee_order_status = False
        End Try
    End Function


End Module
