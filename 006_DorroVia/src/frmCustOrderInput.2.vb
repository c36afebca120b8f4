' Checks each row of the first worksheet of the order-import workbook opened through X1, and adds
' the rows that pass to the form's tables dtO (order headers), dtP (product lines) and dtS
' (service lines). checkExl starts at row 3 and keeps going while column sA is non-empty,
' collecting each row's problems in strRowErr. Any problem is raised with Err.Raise, and the row's
' Catch turns it into text that is written into column MaxColMsgErr, colours the row and is added
' to List2. Rows with the same orderer, phones, recipient and address, or the same custom order
' number, share one 編號, so later rows only add lines and merge remarks. intRight, intErr, the
' collected date warnings and END1 carry the outcome out of the method.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmCustOrderInput
    Inherits System.Windows.Forms.Form

    Private Sub checkExl(filename As String)
        ' Row 2 holds the header row and data starts at row 3. Y is also passed to setCol, then
        ' moves down one row per loop pass and finally points at the first empty row.
        Y = 3
        Dim strRowErr As String = ""
        Dim strErrDate As String = ""
        Dim strSQL As String
        Dim msg As String = ""
        Dim MaxCol As String = ""
        Try

            ' A failure while opening the workbook or measuring its used range is reported through
            ' ShowMsg. END1 is then set to True and nothing is read.
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, filename, False, "")
            X1.Visible = False

            ' Only the first worksheet is ever read or written; every later Range call goes
            ' through X1.Worksheets(1).
            X1.Worksheets(1).Activate() '第一個sheet

            MaxCol = GetExcelCol(X1.Worksheets(1).UsedRange.Columns.Count + 3)
            X1.Cells.Select()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            END1 = True
            Exit Sub
        End Try


        ' With CheckBox4 checked, the column letters come from setCol. A False result is raised
        ' outside any Try, so that error leaves checkExl for its caller instead of being written
        ' next to a row.
        If CheckBox4.Checked = True Then

            If setCol(msg, MaxCol, Y) = False Then
                Err.Description = msg
                Err.Raise(1)
            End If

        Else
            ' Default layout: fixed letters A to AA for the data fields, and AB as the column that
            ' receives each row's check result.
            setdefCol(MaxCol)
            sA = "A"
            sB = "B"
            sC = "C"
            sD = "D"
            sE = "E"
            sF = "F"
            sG = "G"
            sH = "H"
            sI = "I"
            sJ = "J"
            sK = "K"
            sL = "L"
            sM = "M"
            sN = "N"
            sO = "O"
            sP = "P"
            sQ = "Q"
            sR = "R"
            sS = "S"
            sT = "T"
            sU = "U"
            sV = "V"
            sW = "W"
            sX = "X"
            sY = "Y"
            sZ = "Z"
            sAA = "AA"
            MaxColMsgErr = "AB"

        End If

        With X1.Worksheets(1)

            ' Only the default layout is checked for its template header: the first four
            ' characters of the order-date column in row 2 must equal fw("訂購日期"). Custom layouts
            ' skip this because their columns may be anywhere.
            If CheckBox4.Checked = False Then
                If Microsoft.VisualBasic.Left(CStr(.Range(sA & 2).Value & ""), 4) <> fw("訂購日期") Then
                    MsgBox_fw("EXCEL錯誤,請使用EZTOOL提供的EXCEL檔案格式匯入,或選擇自訂格式匯入!", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            End If

            ' If the first data row has no order date, the whole import stops with one message and
            ' no per-row results are written.
            If Trim(CStr(.Range(sA & Y).Value & "")) = "" Then
                MsgBox_fw("EXCEL錯誤,EXCEL內並無資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

        End With

        Dim EL1Row As Object
        EL1Row = X1.Worksheets(1)

        ' nT drives the loop. It is re-read from column sA after each row, so the first blank
        ' order-date cell ends the scan.
        Dim nT$ = Trim(CStr(EL1Row.Range(sA & Y).Value & ""))
        Dim ck As String = ""
        Dim ctmp As String = ""

        While nT <> "" '找最後一筆
            strRowErr = ""

            ' These per-row values are declared inside the loop so that nothing carries over from
            ' the previous row.
            Dim pb As String = "" '備註
            Dim ps As String = "" '備註2
            Dim rs As String = "" '物流單號
            Dim sb As String = "" '物流備註一
            Dim sx As String = "" '物流備註二
            Dim tb As String = "" '手機載具
            Dim tt As String = "" '通路訂單號
            Dim co0 As String = "" '顧客編號


            Dim col02 As String = ""
            Dim col03 As String = ""
            Dim col04 As String = ""
            Dim col05 As String = ""
            Dim col06 As String = ""
            Dim col07 As String = ""
            Dim col08 As String = ""
            Dim col09 As String = ""
            Dim col10 As String = ""

            ' Every Err.Raise in this Try lands in the Catch below, which makes Err.Description
            ' the row's error text. The rest of that row is skipped, but the loop goes on to the
            ' next row.
            Try

                pb = Trim(CStr(EL1Row.Range(xA & Y).Value & "")) '備註
                ps = Trim(CStr(EL1Row.Range(xB & Y).Value & "")) '備註2
                rs = Trim(CStr(EL1Row.Range(xC & Y).Value & "")) '物流單號
                sb = Trim(CStr(EL1Row.Range(xD & Y).Value & "")) '物流備註一
                sx = Trim(CStr(EL1Row.Range(xE & Y).Value & "")) '物流備註二
                tb = Trim(CStr(EL1Row.Range(xF & Y).Value & "")) '手機載具
                tt = Trim(CStr(EL1Row.Range(xID & Y).Value & "")) '通路訂單號

                ' Remarks, tracking number, logistics notes, mobile carrier and channel order
                ' number are only read in the custom layout. The channel number tt is also dropped
                ' unless mylexID is set. In the default layout all of them are blanked.
                If CheckBox4.Checked Then
                    If mylexID = False Then
                        tt = "" '沒開自訂單號，清除
                    End If
                Else
                    pb = ""
                    ps = ""
                    rs = ""
                    sb = ""
                    sx = ""
                    tb = ""
                    tt = ""
                End If

                co0 = Trim(CStr(EL1Row.Range(sAA & Y).Value & "")) '顧客編號
                col02 = Trim(CStr(EL1Row.Range(sB & Y).Value & "")) '訂購人LINE ID
                col03 = Trim(CStr(EL1Row.Range(sC & Y).Value & "")) '訂購人手機
                col04 = Trim(CStr(EL1Row.Range(sD & Y).Value & "")) '訂購人電話
                col05 = Trim(CStr(EL1Row.Range(sE & Y).Value & "")) '收件人
                col06 = Trim(CStr(EL1Row.Range(sF & Y).Value & "")) '收件人手機

                col07 = Trim(CStr(EL1Row.Range(sG & Y).Value & "")) '收件人電話
                col08 = Trim(CStr(EL1Row.Range(sH & Y).Value & "")) '收件人郵遞區號
                col09 = Trim(CStr(EL1Row.Range(sI & Y).Value & "")) '收件人地址
                col10 = ""
                col10 = Trim(CStr(EL1Row.Range(sA & Y).Value & ""))
                ' A parseable date is rewritten through FormatDay as yyyy/MM/dd. The slash checks
                ' at index 4 and 7 then reject anything that is not a date, or that did not come
                ' out in that ten-character layout.
                If IsDate(col10) Then
                    col10 = FormatDay(CDate(col10), "yyyy/MM/dd")
                End If


                If Not IsDate(col10) Then
                    strRowErr = strRowErr & "訂購日期請輸入正確日期格式!!" & ChrW(12288)
                Else
                    If Trim(col10).Substring(4, 1) <> "/" Or Trim(col10).Substring(7, 1) <> "/" Then
                        strRowErr = strRowErr & "訂購日期請輸入正確日期格式!!" & ChrW(12288)
                    End If
                End If

                '訂購建立日期 大於10年 不可建立
                strRowErr = strRowErr & fun_chack_10year(col10)

                ' When a customer number is given, pri_get顧客資料 is called with it and with the
                ' contact fields col02 to col09. A False result aborts the row with the message it
                ' returned.
                If co0.Trim <> "" Then
                    If Not pri_get顧客資料(AdoConn1, co0, col02, col03, col04, col05, col06, col07, col08, col09, msg) Then
                        Err.Description = msg
                        Err.Raise(1)
                    End If
                End If

                ' The mobile carrier is upper-cased and must start with "/" and be exactly 8
                ' characters, for example "/ABC+123". Any character for which CLEN returns 2 is
                ' rejected as full-width, per the message.
                If Trim(tb) <> "" Then '手機載具
                    tb = tb.Trim.ToUpper()
                    If Microsoft.VisualBasic.Left(tb.Trim, 1) <> "/" Then
                        Err.Description = "請輸入正確的『手機載具號碼』!!"
                        Err.Raise(1)
                    End If


                    If tb.Length = 8 Then
                        For i As Integer = 1 To tb.Length
                            If CLEN(Mid(tb, i, 1)) = 2 Then
                                Err.Description = "『手機載具號碼』不可輸入全形數字。"
                                Err.Raise(1)
                            End If
                        Next

                    Else
                        Err.Description = "請輸入正確的『手機載具號碼』!!"
                        Err.Raise(1)
                    End If
                End If

                Dim col01A As String = ""
                ' At least one of orderer or recipient is required. Empty orderer fields are
                ' filled from the recipient's before the member lookup, so a recipient name alone
                ' can serve as the member key.
                If col02 = "" And col05 = "" Then
                    strRowErr = strRowErr & "【訂購人】或【收件人】!!至少輸入一個"
                Else
                    If col02.Trim = "" Then
                        col02 = col05
                    End If
                    If col03.Trim = "" Then
                        col03 = col06
                    End If
                    If col04.Trim = "" Then
                        col04 = col07
                    End If

                    ' A TBA037 row whose A01 equals the orderer replaces both orderer and
                    ' recipient details. The name comes from C02, the mobile from C08 or from C09
                    ' when C08 is empty, the phone from C07, the postcode from C31 and the address
                    ' from C15.
                    If col02.Trim <> "" Then '檢查會員
                        col01A = col02
                        Dim myDT As New DataTable
                        Dim mySQL As String = ""
                        mySQL = "select top 1 a.C02,a.C07,a.C08,a.C09,a.C31,a.C15 from  TBA037 a  where A01 =" & SqlInsert(col01A, False) & ""
                        myDT = AdoConn1.GetDataTable(AdoConn1, mySQL, msg)
                        If msg.Trim <> "" Then
                            Err.Description = msg
                            Err.Raise(1)
                        End If
                        If myDT.Rows.Count > 0 Then
                            col02 = myDT.Rows(0).Item(0).ToString

                            col03 = IIf(myDT.Rows(0).Item(2).ToString = "", myDT.Rows(0).Item(3).ToString, myDT.Rows(0).Item(2).ToString)
                            col04 = myDT.Rows(0).Item(1).ToString
                            col05 = myDT.Rows(0).Item(0).ToString
                            col06 = IIf(myDT.Rows(0).Item(2).ToString = "", myDT.Rows(0).Item(3).ToString, myDT.Rows(0).Item(2).ToString)
                            col07 = myDT.Rows(0).Item(1).ToString
                            col08 = myDT.Rows(0).Item(4).ToString
                            col09 = myDT.Rows(0).Item(5).ToString

                        End If
                    End If

                    ' After the fallbacks, at least one orderer phone is required. The
                    ' recipient-phone rule reads the raw sheet cells, so values copied in from a
                    ' member record do not satisfy it.
                    If col03 = "" And col04 = "" And col05 = "" And col06 = "" And col07 = "" And col08 = "" And col09 = "" Then
                        strRowErr = strRowErr & "C欄~I欄不可以都是空白"
                    Else
                        If col03 = "" And col04 = "" Then
                            strRowErr = strRowErr & "訂購人行動電話或訂購人電話 請至少輸入一項!!" & ChrW(12288)
                        End If
                        If Trim(CStr(EL1Row.Range(sE & Y).Value & "")) <> "" Then
                            If Trim(CStr(EL1Row.Range(sF & Y).Value & "")) = "" And Trim(CStr(EL1Row.Range(sG & Y).Value & "")) = "" Then
                                strRowErr = strRowErr & "如果有填收件人，收件人行動電話或收件人電話請至少填一樣。" & ChrW(12288)
                            End If
                        End If
                    End If

                End If

                Dim col11 As String = "" '客服人員

                ' The staff cell may match TBA007 on C02, A01 or C03; the A01 of the first hit is
                ' stored. No hit is a row error.
                If Trim(CStr(EL1Row.Range(sJ & Y).Value & "")) <> "" Then
                    col11 = Fun_GetData(AdoConn1, "select top 1 A01 from TBA007 where C02 =" & SqlInsert(Trim(CStr(EL1Row.Range(sJ & Y).Value & "")), False) & " or A01 =" & SqlInsert(Trim(CStr(EL1Row.Range(sJ & Y).Value & "")), False) & " or C03 =" & SqlInsert(Trim(CStr(EL1Row.Range(sJ & Y).Value & "")), False) & "", False)
                    If col11 = "" Then
                        strRowErr = strRowErr & "系統內並無建立該服務員: " & Trim(CStr(EL1Row.Range(sJ & Y).Value & "")) & "!!" & ChrW(12288)
                    End If
                End If

                Dim col12_1 As String = ""
                Dim col12_2 As String = ""

                If Trim(CStr(EL1Row.Range(sU & Y).Value & "")) <> "" Then

                    ' Both lookups use the same TBA104 match on C01 or A02. A01 becomes the
                    ' logistics provider (col12_1) and A02 the logistics method (col12_2), and
                    ' each can fail separately.
                    col12_1 = Fun_GetData(AdoConn1, "select top 1 A01 from TBA104 where C01 =" & SqlInsert(EL1Row.Range(sU & Y).Value, False) & " or A02 =" & SqlInsert(EL1Row.Range(sU & Y).Value, False) & "", False)
                    If col12_1 = "" Then
                        strRowErr = strRowErr & "物流方式無歸屬的物流商: " & CStr(EL1Row.Range(sU & Y).Value & "") & "!!" & ChrW(12288)
                    End If
                End If

                If Trim(CStr(EL1Row.Range(sU & Y).Value & "")) <> "" Then

                    col12_2 = Fun_GetData(AdoConn1, "select top 1 A02 from TBA104 where C01 =" & SqlInsert(EL1Row.Range(sU & Y).Value, False) & " or A02 =" & SqlInsert(EL1Row.Range(sU & Y).Value, False) & "", False)
                    If col12_2 = "" Then
                        strRowErr = strRowErr & "系統內並無建立該物流方式: " & CStr(EL1Row.Range(sU & Y).Value & "") & "!!" & ChrW(12288)
                    End If
                End If

                '訂金
                If Trim(CStr(EL1Row.Range(sK & Y).Value & "")) <> "" Then
                    ' A negative deposit is an error. A positive one must also pass CheckCloseDate
                    ' for the ComboC63 selection and the order date. A zero deposit skips that
                    ' check.
                    If IsNumeric(EL1Row.Range(sK & Y).Value) = True Then
                        If CDBL_X(EL1Row.Range(sK & Y).Value) < 0 Then
                            strRowErr = strRowErr & "訂金必須大於 0" & ChrW(12288)
                        ElseIf CDBL_X(EL1Row.Range(sK & Y).Value) > 0 Then
                            msg = ""
                            If CheckCloseDate(ComboC63.SelectedValue & "", col10, msg, fw("訂單訂金")) = False Then
                                strRowErr = strRowErr & msg.Replace(vbCrLf, "")
                            End If
                        End If
                    Else
                        strRowErr = strRowErr & "訂金 請輸入數值" & ChrW(12288)
                    End If
                End If

                '折扣
                If Trim(CStr(EL1Row.Range(sM & Y).Value & "")) <> "" Then
                    ' A discount is stored as zero or a negative amount, so any positive value is
                    ' rejected.
                    If IsNumeric(EL1Row.Range(sM & Y).Value) = True Then
                        If CDbl(EL1Row.Range(sM & Y).Value) > 0 Then
                            strRowErr = strRowErr & "折扣 請輸入負數" & ChrW(12288)
                        End If
                    Else
                        strRowErr = strRowErr & "折扣 請輸入數值" & ChrW(12288)
                    End If
                End If

                '運費
                If Trim(CStr(EL1Row.Range(sL & Y).Value & "")) <> "" Then
                    ' Shipping may be zero or positive. Only a negative or non-numeric value is an
                    ' error.
                    If IsNumeric(EL1Row.Range(sL & Y).Value) = True Then
                        If CDbl(EL1Row.Range(sL & Y).Value) < 0 Then
                            strRowErr = strRowErr & "運費必須大於 0" & ChrW(12288)
                        End If
                    Else
                        strRowErr = strRowErr & "運費 請輸入數值" & ChrW(12288)
                    End If
                End If

                Dim col19 As String = "" '商品單價
                Dim include1 As String = "100" '商品折扣

                Dim col22_1 As String = "" '服務單價
                Dim col22_2 As String = "100" '服務折扣

                ' Quantity and price are validated only when a product is named in column sO.
                If Trim(CStr(EL1Row.Range(sO & Y).Value & "")) <> "" Then
                    If IsNumeric(Trim(CStr(EL1Row.Range(sP & Y).Value & ""))) = False Then
                        strRowErr = strRowErr & "商品數量 請輸入數值，勿輸入全形字體。" & ChrW(12288)
                    Else
                        If Trim(CStr(EL1Row.Range(sP & Y).Value & "")) = "0" Then
                            strRowErr = strRowErr & "商品數量 不得為0" & ChrW(12288)
                        End If
                        If CDBL_X(EL1Row.Range(sP & Y).Value) < 0 Then
                            strRowErr = strRowErr & "商品數量 必須大於 0" & ChrW(12288)
                        End If
                    End If
                    ' The price cell takes "price" or "price/discount". For example, "120" keeps
                    ' discount "100"; "120/90" gives price 120 and discount 90; "120/0" resets the
                    ' discount to "100"; "1/2/3" is a format error.
                    Dim SEDC As String() = Trim(CStr(EL1Row.Range(sQ & Y).Value & "")).Split("/")
                    If SEDC.Length = 1 Then
                        col19 = SEDC(0)

                        If IsNumeric(Trim(col19)) = False Then
                            strRowErr = strRowErr & "商品單價 請輸入數值，勿輸入全形字體。"
                        End If

                        If CDBL_X(col19) < 0 Then
                            strRowErr = strRowErr & "商品單價 必須大於 0" & ChrW(12288)
                        End If
                    ElseIf SEDC.Length = 2 Then
                        col19 = SEDC(0)
                        include1 = SEDC(1)

                        If IsNumeric(Trim(col19)) = False Then
                            strRowErr = strRowErr & "商品單價 請輸入數值，勿輸入全形字體。"
                        End If
                        If IsNumeric(Trim(include1)) = False Then
                            strRowErr = strRowErr & "商品折扣 請輸入數值，勿輸入全形字體。"
                        End If
                        If CDBL_X(col19) < 0 Then
                            strRowErr = strRowErr & "商品單價 必須大於 0" & ChrW(12288)
                        End If
                        If CDBL_X(include1) <= 0 Then
                            include1 = "100"
                        End If
                    Else

                        strRowErr = strRowErr & "商品單價 輸入格式錯誤!!請參考Excel上方說明。"

                    End If

                End If

                ' Service cells follow the same rules as product cells: the quantity comes from
                ' sT, and the price and optional "/discount" come from sS.
                If Trim(CStr(EL1Row.Range(sR & Y).Value & "")) <> "" Then
                    If IsNumeric(Trim(CStr(EL1Row.Range(sT & Y).Value & ""))) = False Then
                        strRowErr = strRowErr & "服務數量 請輸入數值，勿輸入全形字體。" & ChrW(12288)
                    Else
                        If Trim(CStr(EL1Row.Range(sT & Y).Value & "")) = "0" Then
                            strRowErr = strRowErr & "服務數量 不得為0" & ChrW(12288)
                        End If
                        If CDBL_X(EL1Row.Range(sT & Y).Value) < 0 Then
                            strRowErr = strRowErr & "服務數量 必須大於 0" & ChrW(12288)
                        End If
                    End If

                    Dim SEDC As String() = Trim(CStr(EL1Row.Range(sS & Y).Value & "")).Split("/")
                    If SEDC.Length = 1 Then
                        col22_1 = SEDC(0)

                        If IsNumeric(Trim(col22_1)) = False Then
                            strRowErr = strRowErr & "服務單價 請輸入數值，勿輸入全形字體。"
                        End If

                        If CDBL_X(col22_1) < 0 Then
                            strRowErr = strRowErr & "服務單價 必須大於 0" & ChrW(12288)
                        End If
                    ElseIf SEDC.Length = 2 Then
                        col22_1 = SEDC(0)
                        col22_2 = SEDC(1)

                        If IsNumeric(Trim(col22_1)) = False Then
                            strRowErr = strRowErr & "服務單價 請輸入數值，勿輸入全形字體。"
                        End If
                        If IsNumeric(Trim(col22_2)) = False Then
                            strRowErr = strRowErr & "服務折扣 請輸入數值，勿輸入全形字體。"
                        End If

                        If CDBL_X(col22_1) < 0 Then
                            strRowErr = strRowErr & "服務單價 必須大於 0" & ChrW(12288)
                        End If
                        If CDBL_X(col22_2) <= 0 Then
                            col22_2 = "100"
                        End If
                    Else
                        strRowErr = strRowErr & "服務單價 輸入格式錯誤!!請參考Excel上方說明。"

                    End If
                End If

                Dim rpp As String = ""
                If Trim(CStr(EL1Row.Range(sX & Y).Value & "")) <> "" Then
                    ' The payment method must match TBB009AC on C01 or A01. A match whose A01 is
                    ' "00000" is refused, per the message about multiple payment types.
                    rpp = Fun_GetData(AdoConn1, "select top 1 A01 from TBB009AC where C01 =" & SqlInsert(EL1Row.Range(sX & Y).Value, False) & " or A01 =" & SqlInsert(EL1Row.Range(sX & Y).Value, False) & "", False)
                    If rpp = "" Then
                        strRowErr = strRowErr & "系統內並無建立該顧客付款方式: " & CStr(EL1Row.Range(sX & Y).Value & "") & "!!" & ChrW(12288)
                    ElseIf rpp = "00000" Then
                        strRowErr = strRowErr & "匯入時，收款方式不得為多種支付(00000)！！"
                    End If
                End If

                ' The expected ship date is checked only as text: it must be 10 characters with
                ' "/" at index 4 and 7. It is never parsed as a date.
                If Trim(CStr(EL1Row.Range(sZ & Y).Value & "")) <> "" Then
                    If Trim(CStr(EL1Row.Range(sZ & Y).Value & "")).Length <> 10 Then
                        strRowErr = strRowErr & "預計出貨日請輸入正確日期格式!!" & ChrW(12288)
                    ElseIf Trim(CStr(EL1Row.Range(sZ & Y).Value) & "").Substring(4, 1) <> "/" Or Trim(CStr(EL1Row.Range(sZ & Y).Value) & "").Substring(7, 1) <> "/" Then
                        strRowErr = strRowErr & "預計出貨日請輸入正確日期格式!!" & ChrW(12288)
                    End If
                End If
                ' The length checks run only when every earlier check passed. The first call
                ' assigns rather than appends, and any non-empty result from ChackData counts as
                ' an error.
                If strRowErr.Trim = "" Then
                    strRowErr = ChackFun.ChackData(Trim(CStr(EL1Row.Range(sN & Y).Value & "")), "訂單備註", 3000, False) '訂單備註
                    strRowErr = strRowErr & ChackFun.ChackData(col05, "收件人", 60, False)
                    strRowErr = strRowErr & ChackFun.ChackData(col08, "收件郵遞區號", 10, False) '收件人郵遞區號
                    strRowErr = strRowErr & ChackFun.ChackData(col09, "收件地址", 200, False) '收件人地址
                    strRowErr = strRowErr & ChackFun.ChackData(col06, "收件人手機", ItemColC16, False) '收件人手機
                    strRowErr = strRowErr & ChackFun.ChackData(col07, "收件人電話", ItemColC16, False) '收件人電話

                    strRowErr = strRowErr & ChackFun.ChackData(Trim(CStr(EL1Row.Range(sY & Y).Value & "")), "收件人E-Mail", 100, False)
                    strRowErr = strRowErr & ChackFun.ChackData(col02, "訂購人", 60, True)
                    strRowErr = strRowErr & ChackFun.ChackData(col03, "訂購人手機", ItemColC16, False) '訂購人手機
                    strRowErr = strRowErr & ChackFun.ChackData(col04, "訂購人電話", ItemColC16, False) '訂購人電話

                    strRowErr = strRowErr & ChackFun.ChackData(Trim(CStr(EL1Row.Range(sV & Y).Value & "")), "統一編號", ItemColC16, False)
                    strRowErr = strRowErr & ChackFun.ChackData(Trim(CStr(EL1Row.Range(sW & Y).Value & "")), "發票抬頭", 100, False)

                    strRowErr = strRowErr & ChackFun.ChackData(rs, "物流單號", 30, False)
                    strRowErr = strRowErr & ChackFun.ChackData(tt, "判斷單號", 100, False)
                    strRowErr = strRowErr & ChackFun.ChackData(sb, "物流備註一", 255, False)
                    strRowErr = strRowErr & ChackFun.ChackData(sx, "物流備註二", 255, False)

                End If
                ' Raising here sends all collected messages for the row to the Catch at once, so
                ' the user sees every problem found on that row together.
                If strRowErr <> "" Then
                    strErr = strRowErr
                    Err.Description = strErr
                    Err.Raise(1)
                End If

                Dim col31 As String = Trim(CStr(EL1Row.Range(sV & Y).Value & "")) '統一編號
                ' The tax ID is checked by fun_chack_isRocInvoice only after the length checks
                ' have passed.
                If col31 <> "" Then

                    If Fun_Appdef.fun_chack_isRocInvoice(col31, msg) = False Then
                        Err.Description = fw(msg)
                        Err.Raise(1)
                    End If

                End If

                ' ck holds the newest order 編號 as text. The first valid row takes "1", and each
                ' later row that matches no existing order raises it by one ("2", "3", …). ctmp
                ' holds the 編號 of the matched order instead.
                If ck.Trim = "" Then
                    ck = 1
                Else

                    '比對原始訂單資料
                    Dim strframeO As String = ""
                    ' Single quotes are doubled so that values can sit inside the DataView
                    ' RowFilter string literals.
                    strframeO = "訂購人='" & col02.Replace("'", "''") & "' and "
                    strframeO = strframeO & "訂購人行動電話='" & col03.Replace("'", "''") & "' and "
                    strframeO = strframeO & "收件人行動電話='" & col06.Replace("'", "''") & "' and "
                    strframeO = strframeO & "收件人電話='" & col07.Replace("'", "''") & "' and "
                    strframeO = strframeO & "收件人='" & col05.Replace("'", "''") & "' and "
                    strframeO = strframeO & "訂購人電話='" & col04.Replace("'", "''") & "' and "
                    strframeO = strframeO & "收件地址='" & col09.Replace("'", "''") & "'"


                    ' When ComboC122 is "A", the order date is also part of the key, so identical
                    ' details on different dates give separate orders.
                    If ComboC122.SelectedValue = "A" Then
                        strframeO = strframeO & " and 訂購日期='" & col10.Replace("'", "''") & "'"
                    End If

                    ' A custom order number replaces the whole contact-based key: rows that share
                    ' tt are grouped even if their contact details differ.
                    If tt.Trim <> "" Then
                        strframeO = " 自訂訂單編號='" & tt.Replace("'", "''") & "'"

                        If ComboC122.SelectedValue = "A" Then
                            strframeO = strframeO & " and 訂購日期='" & col10.Replace("'", "''") & "'"
                        End If
                    End If

                    dtO.DefaultView.RowFilter = strframeO

                    ' Example: row 3 is order 1. Row 4 has the same contacts, so ctmp becomes "1".
                    ' Row 5 differs, so ck becomes "2" and ctmp is cleared.
                    If dtO.DefaultView.Count = 0 Then
                        ck = ck + 1
                        ctmp = ""
                    Else
                        ctmp = dtO.DefaultView.ToTable.Rows(0).Item("編號").ToString
                    End If
                End If

                'table O +1
                dtO.DefaultView.RowFilter = "編號='" & IIf(ctmp = "", ck, ctmp) & "'"
                ' A header row is added only the first time a 編號 appears. Later rows of the same
                ' order fall to the Else branch, which only merges remarks.
                If dtO.DefaultView.Count = 0 Then

                    ' Order dates more than three months from now are only collected as a warning
                    ' and do not fail the row.
                    If Math.Abs(DateDiff(DateInterval.Month, Now, CDate(col10 & ""))) > 3 Then

                        strErrDate = strErrDate & "Excel行號 " & Y & " 訂購日期超過3個月以上:" & col10 & strNewLine

                    End If
                    Dim myDRO As DataRow = dtO.NewRow
                    myDRO("DL") = "DL"
                    myDRO("編號") = IIf(ctmp = "", ck, ctmp)
                    myDRO("訂購日期") = col10
                    myDRO("訂購人") = col02
                    myDRO("訂購人行動電話") = col03
                    myDRO("訂購人電話") = col04
                    myDRO("收件人") = col05
                    myDRO("收件人行動電話") = col06
                    myDRO("收件人電話") = col07
                    myDRO("郵遞區號") = col08
                    myDRO("收件地址") = col09
                    myDRO("服務員") = col11
                    ' Empty deposit, shipping or discount cells are stored as 0.
                    myDRO("訂金") = IIf(EL1Row.Range(sK & Y).Value & "" = "", 0, EL1Row.Range(sK & Y).Value)
                    myDRO("運費") = IIf(EL1Row.Range(sL & Y).Value & "" = "", 0, EL1Row.Range(sL & Y).Value)
                    myDRO("折扣") = IIf(EL1Row.Range(sM & Y).Value & "" = "", 0, EL1Row.Range(sM & Y).Value)
                    ' When a custom order number exists, the order remark is prefixed with "編號:"
                    ' and that number.
                    If Trim(tt) <> "" Then
                        myDRO("訂單備註") = "編號:" & tt & " " & Trim(CStr(EL1Row.Range(sN & Y).Value & ""))
                    Else
                        myDRO("訂單備註") = Trim(CStr(EL1Row.Range(sN & Y).Value & ""))
                    End If
                    myDRO("物流商") = col12_1
                    myDRO("物流方式") = col12_2
                    myDRO("統一編號") = CStr(EL1Row.Range(sV & Y).Value & "")
                    myDRO("發票抬頭") = CStr(EL1Row.Range(sW & Y).Value & "")
                    myDRO("顧客付款方式") = rpp
                    myDRO("收件人EMail") = CStr(EL1Row.Range(sY & Y).Value & "")
                    myDRO("預計出貨日") = CStr(EL1Row.Range(sZ & Y).Value & "")
                    myDRO("顧客備註一") = pb
                    myDRO("顧客備註二") = ps
                    myDRO("物流單號") = rs
                    myDRO("物流備註一") = sb
                    myDRO("物流備註二") = sx
                    myDRO("手機載具") = tb
                    myDRO("自訂訂單編號") = tt
                    myDRO("EZ系統顧客編號") = co0
                    dtO.Rows.Add(myDRO)
                Else
                    ' Rows.Find looks the order up by dtO's primary key, using the 編號 from the
                    ' filtered view.
                    Dim ind As Short = dtO.Rows.IndexOf(dtO.Rows.Find(Trim(dtO.DefaultView.ToTable.Rows(0).Item("編號"))))
                    If ind >= 0 Then

                        '判斷 將原始訂單的備註加上說明
                        Dim AbumIntroduce As String = ""
                        Dim AbumIntroduceO As String = ""
                        AbumIntroduce = Trim(CStr(EL1Row.Range(sN & Y).Value & ""))
                        AbumIntroduceO = Trim(dtO.Rows(ind).Item("訂單備註"))

                        ' Remark merge: the new remark is first removed from the stored one and
                        ' then appended once. For example, stored "A B" plus new "B" gives "A B";
                        ' stored "B" plus new "B" gives "B".
                        If AbumIntroduceO.Trim <> "" And AbumIntroduce.Trim <> "" Then
                            AbumIntroduceO = AbumIntroduceO.Replace(AbumIntroduce, "")
                            If AbumIntroduceO.Trim <> "" Then
                                AbumIntroduceO = AbumIntroduceO.Trim & " " & AbumIntroduce
                            Else
                                AbumIntroduceO = AbumIntroduce
                            End If

                            dtO.Rows(ind).Item("訂單備註") = AbumIntroduceO
                        End If

                    End If
                End If

                Dim P1 As String = ""
                Dim P2 As String = ""

                Dim D2 As New DataTable
                Dim P3 As Integer = 0
                ' The line number P3 is one more than the 序號 of the last line already in this
                ' order's view, or 1 for a new order.
                dtP.DefaultView.RowFilter = "編號='" & IIf(ctmp = "", ck, ctmp) & "'"
                If dtP.DefaultView.Count = 0 Then
                    P3 = 1
                Else
                    P3 = CDBL_X(dtP.DefaultView.ToTable.Rows(dtP.DefaultView.Count - 1).Item("序號").ToString) + 1
                End If
                If Trim(CStr(EL1Row.Range(sO & Y).Value & "")) <> "" Then
                    Dim strE As String = Trim(ComboItemck.SelectedValue)

                    ' ComboItemck picks the product match: "2" on A01, "3" on C01, "4" on C30,
                    ' anything else on any of the three. The messages below name these as code,
                    ' name and barcode.
                    Select Case strE
                        Case "2"
                            strSQL = "select top 1 A01,C01 from TBA011 where 1=1 "
                            strSQL = strSQL & String.Format(" and A01={0}", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                        Case "3"
                            strSQL = "select top 1 A01,C01 from TBA011 where 1=1 "
                            strSQL = strSQL & String.Format(" and C01={0}", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                        Case "4"
                            strSQL = "select top 1 A01,C01 from TBA011 where 1=1 "
                            strSQL = strSQL & String.Format(" and C30={0}", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                        Case Else
                            strSQL = "select top 1 A01,C01 from TBA011 where 1=1 "
                            strSQL = strSQL & String.Format(" and (C01={0}", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                            strSQL = strSQL & String.Format(" or C30={0}", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                            strSQL = strSQL & String.Format(" or A01={0})", SqlInsert(EL1Row.Range(sO & Y).Value, False))
                    End Select

                    ' Fun_GetData fills D2, and only the first matching TBA011 row is used: A01 as
                    ' the product code and C01 as the product name.
                    Fun_GetData(AdoConn1, strSQL, D2, False)
                    If D2.Rows.Count > 0 Then
                        P1 = D2.Rows(0).Item(0).ToString
                        P2 = D2.Rows(0).Item(1).ToString
                    End If

                End If

                If P1.Trim <> "" Then
                    Dim myDRP As DataRow = dtP.NewRow
                    myDRP("DLp") = "DL"
                    myDRP("編號") = IIf(ctmp = "", ck, ctmp)
                    myDRP("序號") = P3
                    myDRP("商品代碼") = P1
                    myDRP("商品名稱") = P2
                    myDRP("商品數量") = IIf(EL1Row.Range(sP & Y).Value & "" = "", 1, EL1Row.Range(sP & Y).Value)
                    myDRP("商品單價") = col19
                    myDRP("商品折扣") = include1
                    dtP.Rows.Add(myDRP)
                Else

                    ' A named product that is not found fails the row. Lines added to dtO earlier
                    ' for this row are kept.
                    If Trim(CStr(EL1Row.Range(sO & Y).Value & "")) <> "" Then
                        Select Case Trim(ComboItemck.SelectedValue)
                            Case "2"
                                strRowErr = strRowErr & "系統內並無建立該商品，僅比對商品代碼: " & CStr(EL1Row.Range(sO & Y).Value & "") & ChrW(12288)
                                Err.Description = strRowErr
                                Err.Raise(1)
                            Case "3"
                                strRowErr = strRowErr & "系統內並無建立該商品，僅比對商品名稱: " & CStr(EL1Row.Range(sO & Y).Value & "") & ChrW(12288)
                                Err.Description = strRowErr
                                Err.Raise(1)
                            Case "4"
                                strRowErr = strRowErr & "系統內並無建立該商品，僅比對商品條碼: " & CStr(EL1Row.Range(sO & Y).Value & "") & ChrW(12288)
                                Err.Description = strRowErr
                                Err.Raise(1)
                            Case Else
                                '商品代碼商品名稱商品條碼 同時比對
                                strRowErr = strRowErr & "系統內並無建立該商品，商品代碼、名稱、條碼同時比對:" & CStr(EL1Row.Range(sO & Y).Value & "") & ChrW(12288)
                                Err.Description = strRowErr
                                Err.Raise(1)
                        End Select
                    End If

                    ' A row without a product adds one placeholder line with an empty code, but
                    ' only while this order has no product lines yet.
                    If dtP.DefaultView.Count <= 0 Then
                        Dim myDRP As DataRow = dtP.NewRow
                        myDRP("DLp") = "DL"
                        myDRP("編號") = IIf(ctmp = "", ck, ctmp)
                        myDRP("序號") = P3
                        myDRP("商品代碼") = ""
                        myDRP("商品名稱") = ""
                        myDRP("商品數量") = IIf(EL1Row.Range(sK & Y).Value & "" = "", 1, EL1Row.Range(sK & Y).Value)
                        myDRP("商品單價") = IIf(col19 = "", 0, col19) '商品單價
                        myDRP("商品折扣") = include1
                        dtP.Rows.Add(myDRP)
                    End If
                End If

                Dim mySer As String = ""
                Dim mySer_name As String = ""
                ' Service lines are numbered separately from product lines, in the same way: last
                ' 序號 in this order's dtS view plus one.
                dtS.DefaultView.RowFilter = "編號='" & IIf(ctmp = "", ck, ctmp) & "'"
                If dtS.DefaultView.Count = 0 Then
                    P3 = 1
                Else
                    P3 = CDBL_X(dtS.DefaultView.ToTable.Rows(dtS.DefaultView.Count - 1).Item("序號").ToString) + 1
                End If
                If Trim(CStr(EL1Row.Range(sR & Y).Value & "")) <> "" Then

                    ' The two queries run the same TBA015 match on C01 or A01: the first returns
                    ' A01 as the service code, the second C01 as the service name.
                    mySer = Fun_GetData(AdoConn1, "select top 1 A01 from TBA015 where C01 =" & SqlInsert(EL1Row.Range(sR & Y).Value, False) & " or A01 =" & SqlInsert(EL1Row.Range(sR & Y).Value, False) & "", False)
                    mySer_name = Fun_GetData(AdoConn1, "select top 1 C01 from TBA015 where C01 =" & SqlInsert(EL1Row.Range(sR & Y).Value, False) & " or A01 =" & SqlInsert(EL1Row.Range(sR & Y).Value, False) & "", False)

                End If

                If mySer.Trim <> "" Then
                    Dim myDRS As DataRow = dtS.NewRow
                    myDRS("DLs") = "DL"
                    myDRS("編號") = IIf(ctmp = "", ck, ctmp)
                    myDRS("序號") = P3
                    myDRS("服務代碼") = mySer
                    myDRS("服務名稱") = mySer_name
                    myDRS("服務單價") = col22_1
                    myDRS("服務數量") = IIf(EL1Row.Range(sT & Y).Value & "" = "", 1, EL1Row.Range(sT & Y).Value)
                    myDRS("服務折扣") = col22_2

                    dtS.Rows.Add(myDRS)
                Else
                    If Trim(CStr(EL1Row.Range(sR & Y).Value & "")) <> "" Then
                        strRowErr = strRowErr & "系統內並無建立該服務項目: " & CStr(EL1Row.Range(sR & Y).Value & "") & ChrW(12288)
                        Err.Description = strRowErr
                        Err.Raise(1)
                    End If
                    ' As with products, a blank service cell gives one placeholder service line,
                    ' and only for the order's first row without one.
                    If dtS.DefaultView.Count <= 0 Then
                        Dim myDRS As DataRow = dtS.NewRow
                        myDRS("DLs") = "DL"
                        myDRS("編號") = IIf(ctmp = "", ck, ctmp)
                        myDRS("序號") = P3
                        myDRS("服務代碼") = ""
                        myDRS("服務名稱") = ""
                        myDRS("服務單價") = IIf(col22_1 = "", 0, col22_1) '服務單價
                        myDRS("服務數量") = IIf(EL1Row.Range(sT & Y).Value & "" = "", 1, EL1Row.Range(sT & Y).Value) '服務數量
                        myDRS("服務折扣") = col22_2

                        dtS.Rows.Add(myDRS)
                    End If
                End If

                ' intRight counts rows that got through every check and table update. showmsg1 is
                ' called with 3 here, 2 on failure and 1 after each row.
                intRight = intRight + 1
                showmsg1(3)
            Catch ex As Exception
                ' Err.Description holds the message of whichever Err.Raise fired, or of the
                ' exception raised by any failing call.
                strErr = Err.Description
                strRowErr = strErr
                showmsg1(2)
            End Try

            ' On failure, the header cell and the row's result cell in MaxColMsgErr are written,
            ' with the error and the time. Columns A to MaxColMsgErr are coloured, and the same
            ' text goes to List2.
            If strRowErr.Trim <> "" Then
                EL1Row.Range(MaxColMsgErr & 2).Value = fw("檢查結果")
                EL1Row.Range(MaxColMsgErr & Y).Value = fw(strRowErr) & "【" & FormatDay(Now, "HH:mm") & "】"
                intErr = intErr + 1

                EL1Row.Range("A" & Y & ":" & MaxColMsgErr & Y).Interior.Color = RGB(200, 160, 35)
                Dim ssT As String = ""
                ssT = fw("Excel行號 " & Y & "：" & strRowErr) & "【" & FormatDay(Now, "HH:mm") & "】"
                List2.Items.Add(ssT)

                List2.Refresh()
            Else
                ' With CheckOPEN checked, passing rows are marked "OK" and any earlier highlight
                ' is cleared, so a re-checked sheet shows current results.
                If CheckOPEN.Checked = True Then
                    EL1Row.Range(MaxColMsgErr & 2).Value = fw("檢查結果")
                    EL1Row.Range(MaxColMsgErr & Y).Value = "OK"
                    EL1Row.Range("A" & Y & ":" & MaxColMsgErr & Y).Interior.ColorIndex = xlNone
                End If
            End If

            showmsg1(1)

            Y = Y + 1
            ' An empty cell reads as Nothing, which VB compares equal to "". The While condition
            ' then fails and the scan ends.
            nT = EL1Row.Range(sA & Y).Value
            ' DoEvents on every even row keeps the form responsive during long imports.
            If Y Mod 2 = 0 Then
                Application.DoEvents()
            End If
        End While

        ' All date warnings are shown together in one message after the scan, not per row.
        If strErrDate <> "" Then
            strErrDate = "注意!!請檢查訂購日期是否輸入錯誤，以下：" & vbCrLf2 & strErrDate
            MsgBox_fw(strErrDate, MsgBoxStyle.OkOnly, "")
        End If

        ' Y is now the first empty row. END1 becomes True only if column A is also empty in the
        ' three rows after it; otherwise it is False.
        Dim rr11 As String = EL1Row.Range("A" & Y + 1).Value
        Dim rr22 As String = EL1Row.Range("A" & Y + 2).Value
        Dim rr33 As String = EL1Row.Range("A" & Y + 3).Value

        If rr11 = "" And rr22 = "" And rr33 = "" Then
            END1 = True
        Else
            END1 = False
        End If

        EL1Row = Nothing
    End Sub

End Class
