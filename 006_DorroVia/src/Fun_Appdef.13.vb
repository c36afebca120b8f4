' Collects carrier shipping labels and order shipment sheets as PDF files, merges them into one
' PDF and sends it to the printer. It also holds helpers that print one shipment sheet, log a
' product price row, and rebuild an order's €-separated C86 text. In the batch printer, each row's
' C86 text is scanned for a platform tag and a store tag, which fill the arguments for the
' matching label fetcher. Every printed order appends two file paths, in order, to one list, and
' that list drives both the page numbers in the summary and the final merge. PuC265 chooses the
' paper size and whether pages count four to a sheet. Inside the Try blocks, failures travel
' through Err.Description and Err.Raise rather than return values, and collected messages are
' shown through fun_sbTxtopen.
Imports System.Data
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec

Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Text
Imports EZTSlogic
Partial Module Fun_Appdef


    ''' <summary>
    ''' Returns True when at least one order produced pages and the merged PDF was written and
    ''' printed. Returns False after showing the collected summary when a step outside the per-order
    ''' blocks raises, including when nothing was printable. Each row is read through the columns
    ''' A01 (str單號), C86 (tagged €-separated text) and SNO.
    ''' </summary>
    Public Function fun_prn_蝦皮雅虎露天_貨運單_出貨單(ByVal dt1 As DataTable) As Boolean

        ' Ordered list of PDF paths to merge; each printed order adds its shipment sheet first and
        ' its carrier label second.
        Dim li頁數 As New List(Of String)
        Dim intTemp00 As Integer
        Dim str單號 As String = ""
        Dim 貨運店方式 As String = ""
        Dim 平台 As String = ""
        Dim 貨到付款 As String = ""
        Dim 訂單號 As String = ""
        Dim 客號 As Integer
        Dim 訂單代碼 As String = ""
        Dim int賣貨便 As Integer
        Dim cnt As Integer = 0
        ' Count of files added to li頁數, two per printed order; it feeds both the reported page
        ' number and the value passed to fun_prnPDF.
        Dim numprn As Integer = 0

        Dim SBMsg As New System.Text.StringBuilder
        Dim Msg As String = ""
        Dim prnError As Integer = 0

        ' Lets the form repaint before the loop, since each order may fetch several files.
        System.Windows.Forms.Application.DoEvents()

        Try
            For Each NewRow As DataRow In dt1.Rows
                ' 1-based row counter, used only to pick the rows that get the extra message-loop
                ' turn below.
                cnt += 1
                客號 = 0
                貨到付款 = ""
                訂單號 = ""
                平台 = ""
                貨運店方式 = ""
                ' The per-row fields are reset just above so values from the previous row do not
                ' carry into this one.
                str單號 = Trim(NewRow("A01").ToString.Trim())
                int賣貨便 = 0
                ' Only the first matching platform tag is kept, checked in the order shopee_API,
                ' bidyahoo, ruten; it selects the Case below.
                If NewRow("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 Then
                    訂單代碼 = "(shopee_API)"
                ElseIf NewRow("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 Then
                    訂單代碼 = "(bidyahoo)"
                ElseIf NewRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 Then
                    訂單代碼 = "(ruten)"
                End If
                ' Each platform/store pair is tested in its own If, so a C86 holding two store
                ' tags ends with the later block's values. For shopee_API the second €-field is
                ' assigned to the Integer 客號, so non-numeric text there throws outside the
                ' per-order Try and lands in the outer Catch.
                If NewRow("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then

                    客號 = NewRow("C86").ToString.Trim.Split("€")(1)
                    貨到付款 = ""
                    訂單號 = NewRow("C86").ToString.Trim.Split("€")(0)
                    平台 = "(FamilyMart)"
                    貨運店方式 = ""
                End If
                ' For 7-11 the SNO column is passed as 貨到付款 and 訂單號 stays empty, unlike
                ' FamilyMart, which sends the first €-field.
                If NewRow("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then

                    客號 = NewRow("C86").ToString.Trim.Split("€")(1)
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(7-11)"
                    貨運店方式 = ""
                End If
                If NewRow("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then

                    客號 = NewRow("C86").ToString.Trim.Split("€")(1)
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(Hi-Life)"
                    貨運店方式 = ""
                End If
                ' OKmart is the only shopee_API case that also reads the fifth €-field, as 貨運店方式;
                ' C86 must then hold at least five fields or the Split index throws.
                If NewRow("C86").ToString.Trim.IndexOf("(shopee_API)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(OKmart)") > -1 Then

                    客號 = NewRow("C86").ToString.Trim.Split("€")(1)
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(OKmart)"
                    貨運店方式 = NewRow("C86").ToString.Trim.Split("€")(4)
                End If

                ' bidyahoo rows carry no 客號; the label is looked up from the store tag and SNO
                ' alone.
                If NewRow("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then

                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(FamilyMart)"
                    貨運店方式 = ""
                End If
                If NewRow("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then

                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(7-11)"
                    貨運店方式 = ""
                End If
                If NewRow("C86").ToString.Trim.IndexOf("(bidyahoo)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then

                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(Hi-Life)"
                    貨運店方式 = ""
                End If
                ' ruten rows read the fourth €-field through CINT_X into int賣貨便, which is passed
                ' on to prigetPDF_露天貨運.
                If NewRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then

                    int賣貨便 = CINT_X(NewRow("C86").ToString.Trim.Split("€")(3))
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(7-11)"
                    貨運店方式 = ""
                End If
                ' FamilyMart is the only ruten case that also sends the first €-field as 訂單號.
                If NewRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then

                    int賣貨便 = CINT_X(NewRow("C86").ToString.Trim.Split("€")(3))
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = NewRow("C86").ToString.Trim.Split("€")(0)
                    平台 = "(FamilyMart)"
                    貨運店方式 = ""
                End If
                If NewRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then

                    int賣貨便 = CINT_X(NewRow("C86").ToString.Trim.Split("€")(3))
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(Hi-Life)"
                    貨運店方式 = ""
                End If
                If NewRow("C86").ToString.Trim.IndexOf("(ruten)") > -1 And NewRow("C86").ToString.Trim.IndexOf("(OKmart)") > -1 Then

                    int賣貨便 = CINT_X(NewRow("C86").ToString.Trim.Split("€")(3))
                    貨到付款 = NewRow("SNO").ToString.Trim
                    訂單號 = ""
                    平台 = "(OKmart)"
                    貨運店方式 = ""
                End If

                ' Rows missing the required value are skipped without a message: shopee_API needs
                ' a nonzero 客號, the other two a non-blank SNO. Each case has its own Try, so a
                ' failed order only adds a failure line to SBMsg and the loop moves on.
                Select Case 訂單代碼
                    Case "(shopee_API)"
                        ' Also taken when C86 has the shopee_API tag but none of the four store
                        ' tags, since 客號 then stays 0.
                        If 客號 = 0 Then Exit Select
                        Try
                            Dim getpdf蝦皮 As String = ""
                            ' The fetcher returns its file path in getpdf蝦皮 and its error text in
                            ' Msg; a False result is turned into an exception so the Catch below
                            ' records Msg.
                            If Not prigetPDF_蝦皮貨運(0L, 客號, "YOUR_SHOPEE_API_KEY", 平台, 訂單號, 貨到付款, 貨運店方式, getpdf蝦皮, Msg) Then
                                Err.Description = Msg
                                Err.Raise(1)
                            End If

                            Dim str_File_貨運出貨單 As String = ""
                            ' The second call runs only when the first returns False, so the error
                            ' is raised only after two failed attempts, with Msg holding the
                            ' second attempt's text.
                            If Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") AndAlso Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") Then
                                Err.Description = Msg
                                Err.Raise(1)
                            End If
                            ' The shipment sheet is added before the label, so the two print as
                            ' consecutive pages in that order.
                            numprn += 1
                            li頁數.Add(str_File_貨運出貨單)

                            numprn += 1
                            li頁數.Add(getpdf蝦皮)
                            ' In layout B four files share one printed sheet, so the reported page
                            ' is the label's position divided by four, rounded up. After the third
                            ' order numprn is 6, and the message says sheet 2. Other layouts
                            ' report the file position itself.
                            If PuC265.Trim = "B" Then
                                intTemp00 = CInt(Math.Ceiling(numprn / 4))
                            Else
                                intTemp00 = numprn
                            End If

                            SBMsg.AppendLine("【蝦皮】EZ訂單單號:" & str單號 & " 印出於第" & intTemp00 & "頁")
                        Catch ex As Exception
                            ' Err.Description still holds the text set before Err.Raise, so the
                            ' reason follows the failure line.
                            SBMsg.AppendLine("【蝦皮】EZ訂單單號:" & str單號 & " 印出失敗")
                            SBMsg.AppendLine(Err.Description)
                        End Try
                    Case "(bidyahoo)"
                        If 貨到付款.Trim = "" Then Exit Select
                        Try
                            Dim getpdf雅虎拍賣 As String = ""
                            ' The Yahoo label needs only the store tag and SNO; the rest mirrors
                            ' the shopee_API case.
                            If Not prigetPDF_雅虎拍賣(平台, 貨到付款, getpdf雅虎拍賣, Msg) Then
                                Err.Description = Msg
                                Err.Raise(1)
                            End If

                            Dim str_File_貨運出貨單 As String = ""
                            If Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") AndAlso Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") Then
                                Err.Description = Msg
                                Err.Raise(1)
                            End If
                            numprn += 1
                            li頁數.Add(str_File_貨運出貨單)

                            numprn += 1
                            li頁數.Add(getpdf雅虎拍賣)
                            If PuC265.Trim = "B" Then
                                intTemp00 = CInt(Math.Ceiling(numprn / 4))
                            Else
                                intTemp00 = numprn
                            End If

                            SBMsg.AppendLine("【雅虎拍賣】EZ訂單單號:" & str單號 & " 印出於第" & intTemp00 & "頁")
                        Catch ex As Exception
                            SBMsg.AppendLine("【雅虎拍賣】EZ訂單單號:" & str單號 & " 印出失敗")
                            SBMsg.AppendLine(Err.Description)
                        End Try
                    Case "(ruten)"
                        ' Same pattern as the cases above, with a nested If in place of Exit
                        ' Select.
                        If 貨到付款.Trim <> "" Then
                            Try
                                Dim getpdf露天 As String = ""
                                If Not prigetPDF_露天貨運(平台, 貨到付款, 訂單號, int賣貨便, getpdf露天, Msg) Then
                                    Err.Description = Msg
                                    Err.Raise(1)
                                End If

                                Dim str_File_貨運出貨單 As String = ""
                                If Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") AndAlso Not prigetPDF_訂單出貨單(pub_訂單_frmName, str單號, str_File_貨運出貨單, Msg, False, False, False, "") Then
                                    Err.Description = Msg
                                    Err.Raise(1)
                                End If
                                numprn += 1
                                li頁數.Add(str_File_貨運出貨單)

                                numprn += 1
                                li頁數.Add(getpdf露天)
                                If PuC265.Trim = "B" Then
                                    intTemp00 = CInt(Math.Ceiling(numprn / 4))
                                Else
                                    intTemp00 = numprn
                                End If

                                SBMsg.AppendLine("【露天】EZ訂單單號:" & str單號 & " 印出於第" & intTemp00 & "頁")
                            Catch ex As Exception
                                SBMsg.AppendLine("【露天】EZ訂單單號:" & str單號 & " 印出失敗")
                                SBMsg.AppendLine(Err.Description)
                            End Try
                        End If
                End Select


                ' Gives the message loop an extra turn on odd-numbered rows.
                If cnt Mod 2 <> 0 Then
                    prnError += 1
                    If prnError >= 10 Then prnError = 0
                    Dim strerro As String = ""
                    For xx As Integer = 0 To prnError
                        strerro += "."
                    Next
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' Processes UI events after every row so the form stays responsive during long
                ' batches.
                System.Windows.Forms.Application.DoEvents()
            Next
            Threading.Thread.Sleep(500)

            ' A timestamp file name down to milliseconds under AppPath\TEMP gives each run a new
            ' file; the TEMP folder must already exist or the FileStream constructor throws.
            Dim exportedfilename As String = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim exportedpathfilename As String = AppPath & "\TEMP\" & exportedfilename
            Dim leprn_ok As Boolean = False

            ' With no collected files nothing is merged or printed, leprn_ok stays False, and the
            ' check further down reports the empty batch.
            If numprn >= 1 Then
                Try
                    Dim Fstr1 As MemoryStream = Nothing

                    ' Only "A" selects the large paper size; "B", "C", "D" and any other value
                    ' merge onto the small size, with "B" differing only in the page numbering
                    ' above.
                    Select Case PuC265
                        Case "A"
                            Fstr1 = New MemoryStream(PrintTools.Core.組合PDF(li頁數, PrintTools.Core.紙張尺寸.大))
                        Case "C"
                            Fstr1 = New MemoryStream(PrintTools.Core.組合PDF(li頁數, PrintTools.Core.紙張尺寸.小))
                        Case "D"
                            Fstr1 = New MemoryStream(PrintTools.Core.組合PDF(li頁數, PrintTools.Core.紙張尺寸.小))
                        Case Else
                            Fstr1 = New MemoryStream(PrintTools.Core.組合PDF(li頁數, PrintTools.Core.紙張尺寸.小))
                    End Select

                    ' Copies the merged bytes to the file in 1,024-byte chunks, yielding to the UI
                    ' around each write, until Read returns 0.
                    Dim size As Long = Fstr1.Length
                    With Fstr1
                        Dim oStream As System.IO.Stream = Fstr1
                        Dim oFileStream As New System.IO.FileStream(exportedpathfilename, System.IO.FileMode.Create)
                        Dim TotalBytes As Long = 0
                        Dim oBuffer(1023) As Byte
                        Dim iBytes As Integer
                        iBytes = oStream.Read(oBuffer, 0, oBuffer.Length)

                        Do While iBytes > 0
                            TotalBytes = (iBytes + TotalBytes)
                            System.Windows.Forms.Application.DoEvents()
                            oFileStream.Write(oBuffer, 0, iBytes)
                            iBytes = oStream.Read(oBuffer, 0, oBuffer.Length)
                            System.Windows.Forms.Application.DoEvents()
                        Loop

                        oFileStream.Close()
                        oStream.Close()
                        Fstr1.Close()

                        ' Set only after the file is fully written and closed, so printing never
                        ' starts on a partial file.
                        leprn_ok = True
                    End With
                Catch ex1 As Exception
                    ' Any merge or write failure is rethrown so the outer Catch shows the summary
                    ' and returns False.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            End If
            If leprn_ok Then
                ' numprn, the number of merged files, is passed with the merged path; a print
                ' failure is rethrown with Msg as its text.
                If Not fun_prnPDF(numprn, exportedpathfilename, Msg) Then
                    Err.Description = Msg
                    Err.Raise(1)
                End If
            End If
            ' The summary is shown inside its own Try so a display failure does not turn a
            ' finished batch into False.
            Try
                If SBMsg.Length > 0 Then
                    Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), SBMsg)
                End If
            Catch ex As Exception

            End Try
            ' Checked after the summary is shown. Raising here sends control to the outer Catch,
            ' which appends this message and shows the summary again before returning False.
            If numprn <= 0 Then
                Err.Description = "無任何可印出貨運單"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' Appends the failure reason after any per-order lines already collected, so the user
            ' sees both.
            SBMsg.AppendLine(Err.Description)
            Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), SBMsg)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Builds the shipment sheet PDF for one order and prints it when leprn is True. Once the sheet
    ''' is built, its path is returned through ref出貨單_檔案暫存位置 even when printing is off. Returns
    ''' False with referrMessage set on failure.
    ''' </summary>
    Public Function fun_prn_出貨單PDF_印出_X(ByVal byfrmName As String, ByVal by單號 As String, ByRef referrMessage As String, _
                            Optional bolList As Boolean = False, Optional ByVal bolTemp As Boolean = False, _
                            Optional ByVal bolPrnAdd As Boolean = False, Optional ByVal strSeat As String = "", _
                            Optional ByVal leprn As Boolean = True, Optional ByRef ref出貨單_檔案暫存位置 As String = "") As Boolean

        Dim tmpstr As String = ""
        Dim leprnOK As Boolean = False
        Dim numprn As Short = 0
        Dim li頁數 As New List(Of String)

        ' Cleared first so a caller never sees an earlier path when building fails.
        ref出貨單_檔案暫存位置 = ""
        Dim str_File_貨運出貨單 As String = ""
        Try

            If by單號.Trim = "" Then
                Err.Description = "單號空白,無法印出!!"
                Err.Raise(1)
            End If

            ' strSeat is the only optional argument forwarded to the builder; its three Boolean
            ' flags are passed as False here.
            If Not prigetPDF_訂單出貨單(byfrmName, by單號, str_File_貨運出貨單, tmpstr, False, False, False, strSeat) Then
                Err.Description = tmpstr
                Err.Raise(1)
            Else
                leprnOK = True
                numprn = 1
            End If


            li頁數.Add(str_File_貨運出貨單)
            ref出貨單_檔案暫存位置 = str_File_貨運出貨單
            If leprn Then
                If leprnOK Then
                    ' The single sheet is printed with a page count of 1.
                    If Not fun_prnPDF(numprn, str_File_貨運出貨單, tmpstr) Then
                        Err.Description = tmpstr
                        Err.Raise(1)
                    End If
                End If
            End If
        Catch ex As Exception
            ' referrMessage receives the builder's or printer's error text held in tmpstr.
            referrMessage = tmpstr
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 品號售價異動
    ''' </summary>
    Public Function fun_商品售價異動(ByRef DB As ClassDB, ByVal by商品代號 As String, _
                              ByRef referrMessage As String) As Boolean

        Dim tempSTR As String = ""
        Dim strMax編號 As String = ""
        ' A blank product code counts as nothing to record and returns True without touching the
        ' database.
        If Trim(by商品代號) = "" Then Return True
        Try
            '取得流水號
            strMax編號 = AdoConn1.GetData(AdoConn1, "select max(A01) from TBC100 ", False)
            ' The next A01 is the current maximum plus one, or 1 for an empty table: a maximum of
            ' "41" gives 42.
            If strMax編號.Trim = "" Then
                strMax編號 = "1"
            Else
                strMax編號 = CDBL_X(strMax編號) + 1
            End If

            ' Copies the product's TBA011 row into TBC100: A01 and C09 go into C01 and C02, dayHms
            ' and PubLoginID into C03 and C04, an empty C05, and C06 unchanged. If no TBA011 row
            ' matches, nothing is inserted and the function still returns True.
            tempSTR = " insert into TBC100 (A01,C01,C02,C03,C04,C05,C06) "
            tempSTR += String.Format(" select {0},A01,C09,{1},{2},'',C06 from TBA011 ", SqlInsert(strMax編號, True), SqlInsert(dayHms, False), SqlInsert(PubLoginID, False))
            tempSTR += String.Format(" where A01={0}", SqlInsert(by商品代號, False))

            DB.objCmd.CommandText = tempSTR
            DB.objCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' Failures from the maximum lookup or the insert come back through referrMessage as
            ' Err.Description.
            referrMessage = Err.Description
            Return False
        End Try

    End Function
    Public Function fun_商品據點售價異動(ByRef DB As ClassDB, ByVal by商品代號 As String, _
                              ByRef referrMessage As String) As Boolean

        If Trim(by商品代號) = "" Then Return True

        Try
            Return True
        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the C86 text to store for an order: either a fresh seven-field €-separated layout,
    ''' or the stored C86 with selected fields replaced. Fields are 0-based: 2 holds 貨運店方式, 3 the
    ''' platform amount and 5 by平台_chack. Returns "" for shopee_API orders and on any exception.
    ''' </summary>
    Public Function fun_orderC86(ByRef DB As ClassDB, ByVal ledataLoad As Boolean, ByVal by訂單號碼 As String, ByVal by貨運店方式 As String, ByVal byle貨運 As Boolean, ByVal by平台_chack As String, ByVal byle平台 As Boolean, ByVal by平台金額 As String, ByVal byle金額 As Boolean) As String
        Dim tmpC86 As String = ""
        Dim sqlstr As String = ""
        Dim hcx() As String
        Dim strtemp As String = ""
        Try
            ' New-order layout "€€X€M€€P€": splitting on € gives seven fields, all empty except 2
            ' = by貨運店方式, 3 = by平台金額 and 5 = by平台_chack.
            If ledataLoad = False Then
                strtemp = ""
                strtemp = strtemp + "€"
                strtemp = strtemp + "€" + by貨運店方式
                strtemp = strtemp + "€" + by平台金額
                strtemp = strtemp + "€"
                strtemp = strtemp + "€" + by平台_chack
                strtemp = strtemp + "€"
            Else
                ' Reads the order's current C86 from TBB009L; text already tagged shopee_API
                ' yields "".
                sqlstr = " select C86 from TBB009L"
                sqlstr += String.Format(" where A01={0}", SqlInsert(by訂單號碼, False))
                tmpC86 = AdoConn1.GetData(AdoConn1, sqlstr, False)

                If tmpC86.IndexOf("(shopee_API)") >= 0 Then
                    strtemp = ""
                Else
                    hcx = Split(tmpC86, "€")
                    ' Stored text with six or seven fields is rebuilt field by field; a seventh
                    ' field is copied only when there are exactly seven, and any later fields are
                    ' dropped.
                    If hcx.Length >= 6 Then
                        ' When field 0 is filled, field 2 is always replaced by by貨運店方式 and the
                        ' three flags are ignored; every other field keeps its stored text.
                        If Trim(hcx(0)) <> "" Then
                            strtemp = hcx(0)
                            strtemp = strtemp + "€" + hcx(1)
                            strtemp = strtemp + "€" + by貨運店方式
                            strtemp = strtemp + "€" + hcx(3)
                            strtemp = strtemp + "€" + hcx(4)
                            strtemp = strtemp + "€" + hcx(5)
                            If hcx.Length = 7 Then

                                strtemp = strtemp + "€" + hcx(6)
                            End If
                        Else
                            ' With field 0 empty, each flag picks the new or stored value: byle貨運
                            ' for field 2, byle金額 for field 3, byle平台 for field 5. For example,
                            ' stored "€€X€M€€P€" with only byle金額 True and amount N gives
                            ' "€€X€N€€P€".
                            strtemp = hcx(0)
                            strtemp = strtemp + "€" + hcx(1)
                            If byle貨運 Then
                                strtemp = strtemp + "€" + by貨運店方式
                            Else
                                strtemp = strtemp + "€" + hcx(2)
                            End If
                            If byle金額 Then
                                strtemp = strtemp + "€" + by平台金額
                            Else
                                strtemp = strtemp + "€" + hcx(3)
                            End If
                            strtemp = strtemp + "€" + hcx(4)
                            If byle平台 Then
                                strtemp = strtemp + "€" + by平台_chack
                            Else
                                strtemp = strtemp + "€" + hcx(5)
                            End If
                            If hcx.Length = 7 Then
                                strtemp = strtemp + "€" + hcx(6)
                            End If
                        End If
                    Else
                        ' Stored text with fewer than six fields is replaced by the new-order
                        ' layout, but only when a shipping method or platform value is supplied;
                        ' otherwise the result is "".
                        If by貨運店方式.Trim <> "" Or by平台_chack.Trim <> "" Then
                            strtemp = ""
                            strtemp = strtemp + "€"
                            strtemp = strtemp + "€" + by貨運店方式
                            strtemp = strtemp + "€" + by平台金額
                            strtemp = strtemp + "€"
                            strtemp = strtemp + "€" + by平台_chack
                            strtemp = strtemp + "€"
                        End If
                    End If
                End If
            End If
            Return strtemp
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
