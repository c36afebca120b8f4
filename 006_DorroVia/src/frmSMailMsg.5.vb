' Fills an HTML mail template for this form's outgoing message by replacing €-numbered
' placeholders in the caller's string, which is passed by reference and rewritten in place. The
' footer and the no-reply warning are chosen first, from the supplier flag, the strfrm mode and
' the owner form's name. The Select Case on strfrm then decides which placeholders get filled.
' Every mode builds the greeting from txtM1, txtM2, txtM3 and ComboM1. The shipment, invoice and
' tracking modes also use the shared AdoConn1 command and adapter to look up the recipient,
' optional carrier and tracking text, and an item list rendered as nested HTML tables.
Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strBody is both the input template and the output, and only the placeholders handled by the
    ''' current strfrm mode are replaced. strA01NO keys every database query. out_date and allpay
    ''' are used only by some modes, and strA03_追蹤 narrows the item list in modes 10.1 and 10.2.
    ''' </summary>
    Private Sub subSetBody(ByRef strBody As String, ByVal strName As String, ByVal strA01NO As String, ByVal PuC200_x As Boolean, Optional ByVal out_date As String = "", Optional ByVal allpay As String = "", Optional ByVal strA03_追蹤 As String = "")
        Dim EmailExist As String = ""
        Dim icount As Integer = 0
        Dim msgBottom As String, msgBottom_Warn As String
        '參數: 信件內容變數, 信件內容, 參數4:不顯示警告
        ini_read("22", icount)
        ' Default footer. It is swapped for the English one only when the owner form is the
        ' English quotation printout.
        msgBottom = fw("<center>本系統由&nbsp;<a href=https://www.google.com.tw/search?q=DorroVia+ERP>DorroVia ERP</a>&nbsp;提供；全台好評第一</center>")   ' 一定要有

        msgBottom_Warn = fw("此信件為系統自動發送，請勿直接回覆。")
        ' Supplier mail (PuC200_x) and the statement modes 4 and 5 get an empty warning, so €13
        ' becomes blank for them. The owner check runs only when none of those apply and an owner
        ' form exists; with no owner, the Chinese warning set above stays.
        If PuC200_x Or strfrm = "4" Or strfrm = "5" Then ' 若是供應商
            msgBottom_Warn = ""
        ElseIf Not Owner Is Nothing Then
            ' Only this owner name changes the footer. Any other owner keeps the Chinese footer
            ' and sets the Chinese warning again.
            If Owner.Name = "frmQuotationPrnEn" Then
                '英文版報價單

                msgBottom_Warn = fw("This letter is sent automatically by the system, please do not reply")
                ' Both the warning and the footer switch to English here, so the English quotation
                ' mail carries no Chinese text from this method.
                msgBottom = fw("<center>The system I use is <a href=https://www.google.com.tw/search?q=DorroVia+ERP>DorroVia ERP</a>&nbsp;</center>")

            Else
                '中文版報價單
                msgBottom_Warn = fw("此信件為系統自動發送，請勿直接回覆。")
            End If

        End If
        ' This writes to the shared PuStoreName, so later calls keep this value even if txtUSN
        ' changes afterwards.
        If PuStoreName = "" Then PuStoreName = txtUSN.Text.Trim


        ' €99 must be replaced before any mode replaces €9. If €9 ran first, a €99 token would
        ' become the item table followed by a stray "9".
        strBody = strBody.Replace("€99", msgBottom) '信件下方說明
        strBody = strBody.Replace("€200", EmailExist) ' 信件下方說明Ads&Cad
        Dim strM1 As String
        Dim worddo1 As String
        ' strfrm is the form-level mode string. A mode not listed here still gets €99 and €200
        ' replaced but leaves every other placeholder as it is.
        Select Case strfrm
            ' Sales mode. ComboM1 "A" inserts the recipient name after txtM1, and ComboM2 "A"
            ' inserts the form-level strA01 (not the strA01NO parameter) after txtM2.
            Case "1", "1.1"
                '銷貨單

                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & IIf(ComboM2.SelectedValue = "A", strA01, "") & txtM3.Text


                ' Only LF characters become <br/>, so the CR of a text box's CrLf stays in the
                ' HTML, where it renders as whitespace.
                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶
            ' Purchase mode fills the same four placeholders as the sales mode, built the same
            ' way.
            Case "2", "2.1"
                '進貨單

                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & IIf(ComboM2.SelectedValue = "A", strA01, "") & txtM3.Text


                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶

            ' Shipment mode. It builds the greeting with an optional document number and total,
            ' then looks up the recipient and logistics data and renders the item list into €9.
            Case "3"
                '出貨單
                Dim strA01_x As String = ""
                Dim Sql As String
                Dim dt As DataTable
                Dim dt1 As DataTable
                Dim UUserName As String
                Dim strtarea As String
                Dim strarea As String
                Dim DText As String
                ' ComboM2 decides what sits between txtM2 and txtM3: A gives the document number,
                ' B nothing, C the total, and D both. Any other value leaves it empty. The total
                ' is dropped when CDBL_X(allpay) is 0. For example, D with strA01NO "S001" and
                ' allpay "0" gives "S001 ", while allpay "1500" gives "S001", the labelled total
                ' text, "1500" and a trailing space.
                Select Case ComboM2.SelectedValue.ToString
                    Case "A"
                        strA01_x = strA01NO & " "
                    Case "B"
                        strA01_x = ""
                    Case "C"
                        If CDBL_X(allpay) = 0 Then
                            strA01_x = ""
                        Else
                            strA01_x = fw(" 訂單總額 $") & allpay & " "
                        End If
                    Case "D"
                        If CDBL_X(allpay) = 0 Then
                            strA01_x = strA01NO & " "
                        Else
                            strA01_x = strA01NO & fw(" 訂單總額 $") & allpay & " "
                        End If
                End Select


                '出貨單號,配送狀態 ,配送公司,委託單位，追蹤號碼，委託對象
                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & strA01_x & txtM3.Text


                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶
                ' In this mode €4 gets the same PuStoreName as €11.
                strBody = strBody.Replace("€4", PuStoreName) '配送公司名稱
                strBody = strBody.Replace("€5", out_date) '配送的預計日期

                ' Fill adds rows to whatever table it is given, so fresh tables keep rows from
                ' earlier queries out of these results.
                dt = New DataTable
                dt1 = New DataTable
                ' Uname and UTel come from expressions Ft_IIF builds over C37/C49 and C40/C50, and
                ' Adds joins C38 and C39 with a space. C59, C62 and C60 feed the logistics lookups
                ' below. Single quotes in strA01NO are doubled before the number goes into the SQL
                ' literal.
                Sql = " select " & Ft_IIF("C37=''", "C49", "C37") & " as Uname," & Ft_IIF("C40=''", "C50", "C40") & " as UTel,C38+' '+C39 as Adds" & _
                ",C59,C62,C60" & _
                " from TBB009L where A01='" & Replace(strA01NO, "'", "''") & "'"
                ' AdoConn1 holds one command and adapter shared by every query in this method, so
                ' CommandText and SelectCommand are set again before each Fill.
                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt)
                strarea = "" '物流方式
                strtarea = "" '追蹤號碼
                DText = ""
                ' The carrier and tracking lines are built only when PuC108 is "A", and each also
                ' needs a non-empty C59 on the first row. Without a carrier code, DText stays
                ' empty and €8 shows just the address.
                If PuC108 = "A" Then '若有開啟物流API
                    ' The carrier text joins TBA103.C01 with the TBA104.C01 row whose A02 matches
                    ' C62. An empty lookup result leaves strarea empty instead of printing a bare
                    ' label.
                    If ComboM5.SelectedValue = "A" AndAlso (dt.Rows(0).Item("C59").ToString.Trim <> "") Then '顯示物流公司
                        Sql = "select a.C01 +' '+ b.C01 from TBA103 a left join TBA104 b on a.A01=b.A01 " & _
                        " where a.A01='" & dt.Rows(0).Item("C59").ToString.Trim.Replace("'", "''") & "'" & _
                        " and b.A02='" & dt.Rows(0).Item("C62").ToString.Trim.Replace("'", "''") & "'"

                        strarea = Fun_GetData(AdoConn1, Sql, False)
                        If strarea <> "" Then
                            strarea = fw("物流方式：" & strarea)
                        End If
                    End If
                    ' strtarea first takes TBA103.C04 for the carrier. It is then passed to
                    ' pub_open_Logistics_http with the carrier code and the tracking number C60,
                    ' and whatever it holds after that call becomes the link target. A blank C60
                    ' clears it, so no tracking line appears without a tracking number.
                    If ComboM6.SelectedValue = "A" And (dt.Rows(0).Item("C59").ToString.Trim <> "") Then '顯示追蹤號碼
                        Sql = "select C04 from TBA103" & _
                        " where A01='" & dt.Rows(0).Item("C59").ToString.Trim.Replace("'", "''") & "'"
                        strtarea = Fun_GetData(AdoConn1, Sql, False)
                        If Trim(dt.Rows(0).Item("C60")) = "" Then
                            strtarea = ""
                        Else
                            pub_open_Logistics_http(dt.Rows(0).Item("C59") & "", dt.Rows(0).Item("C60") & "", False, strtarea)
                            strtarea = fw(" 物流單號：" & dt.Rows(0).Item("C60").ToString.Trim & " <a href=" & strtarea & ">查看進度</a>")
                        End If
                    End If

                End If


                ' The carrier line comes before the tracking line, and both follow the address in
                ' €8 after two <br> breaks.
                If strarea <> "" Then
                    DText = DText & strarea
                End If
                If strtarea <> "" Then
                    DText = DText & strtarea
                End If


                ' Contact, phone and address all come from the first row of the header query.
                strBody = strBody.Replace("€6", dt.Rows(0).Item("Uname")) '對象客戶聯絡人
                strBody = strBody.Replace("€7", dt.Rows(0).Item("UTel")) '對象客戶聯絡電話
                If DText <> "" Then
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds") & "<br><br>" & DText) '對象客戶地址
                Else
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds")) '對象客戶地址
                End If


                ' Item lines come from three sources, each tagged with sn. Tag 0 is TBB011LGR, tag
                ' 1 is TBB011L rows with an empty C17, and tag 2 is TBB010L rows with an empty
                ' C24, each joined to its name table. Ordering by sn keeps the groups in that
                ' order. UNION drops rows that match in all four columns, so identical lines
                ' within one group appear once.
                Sql = " select '1' as sn,a.C01 as PID ,b.C01 as PName,a.C02 as Num " & _
                " from TBB011L a left join TBA011 b on a.C01=b.A01" & _
                " where a.C17='' and a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " union " & _
                " select '2' as sn,a.C01 as PID ,b.C01 as PName,a.C22 as Num " & _
                " from TBB010L a  left join TBA015 b on a.C01=b.A01" & _
                " where a.C24='' and a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " union " & _
                " select '0' as sn,a.C01 as PID ,b.C01 as PName,a.C02 as Num " & _
                " from TBB011LGR a left join TBA011 b on a.C01=b.A01" & _
                " where a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " order by sn"
                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
                ' Each item becomes a row of nested tables with spacer cells at both sides. The
                ' PID is in small grey text, followed by the name at 70% width and "X quantity"
                ' right-aligned at 30%, with Num passed through FormatRound.
                worddo1 = "<table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0>"
                For K As Integer = 0 To dt1.Rows.Count - 1
                    UUserName = ""
                    ' Odd values of K get a light background, so with three items only the second
                    ' is shaded.
                    If K Mod 2 = 1 Then
                        UUserName = ";background-color:#fcfcf9"

                    Else
                        UUserName = ""

                    End If

                    worddo1 = worddo1 & "<tr><td width=2.673%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0;border-bottom:1px dotted #999><tr><td width=3.546%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0><tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr>"
                    ' UUserName carries the shading rule and is appended inside each style
                    ' attribute; on even rows it adds nothing.
                    worddo1 = worddo1 & "<tr><td height=17 colspan=2 style=color:#999;font-size:1.08em;padding:0;margin:0" & UUserName & ">" & dt1.Rows(K).Item("PID") & "</td></tr>"
                    worddo1 = worddo1 & "<tr><td  width=70% height=25 style=color:#333;font-size:1.33em;padding:0;margin:0;" & UUserName & ">" & dt1.Rows(K).Item("PName") & "</td>"
                    worddo1 = worddo1 & "<td  width=30% height=25 style=color:#333;font-size:1.33em;text-align:right;padding:0;margin:0;" & UUserName & ">　X　" & FormatRound(dt1.Rows(K).Item("Num"), False, False) & "</td></tr>"
                    worddo1 = worddo1 & "<tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr></table></td><td width=3.546%>&nbsp;</td></tr></table></td><td width=2.673%>&nbsp;</td></tr>"
                Next
                worddo1 = worddo1 & "</table>"
                strBody = strBody.Replace("€9", worddo1)

            ' Statement modes 4 and 5 use only ComboM1 and leave out the document number and total
            ' entirely. Their warning was already emptied above.
            Case "4", "5"
                '請款單(4應收賬款，5應付賬款)
                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & txtM3.Text
                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶
            ' Invoice mode follows the shipment flow with three differences. It reads the header
            ' from TBB009 joined to TBA037 on C04, takes carrier, service and tracking number from
            ' C39, C42 and C40, and queries the item tables without the L suffix.
            Case "9"
                '發票單(銷項、進項)
                Dim strA01_x As String = ""
                Dim Sql As String
                Dim dt As DataTable
                Dim dt1 As DataTable
                Dim UUserName As String
                Dim strtarea As String
                Dim strarea As String
                Dim DText As String

                ' This is the same A–D choice as the shipment mode, with the sales-total label in
                ' place of the order-total label.
                Select Case ComboM2.SelectedValue.ToString
                    Case "A"
                        strA01_x = strA01NO & " "
                    Case "B"
                        strA01_x = ""
                    Case "C"
                        If CDBL_X(allpay) = 0 Then
                            strA01_x = ""
                        Else
                            strA01_x = fw(" 銷售總額 $") & allpay & " "
                        End If
                    Case "D"
                        If CDBL_X(allpay) = 0 Then
                            strA01_x = strA01NO & " "
                        Else
                            strA01_x = strA01NO & fw(" 銷售總額 $") & allpay & " "
                        End If
                End Select


                '出貨單號,配送狀態 ,配送公司,委託單位，追蹤號碼，委託對象
                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & strA01_x & txtM3.Text


                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶
                ' €4 is cleared here, and €5 takes the form-level myOtDNO instead of out_date.
                strBody = strBody.Replace("€4", "") '配送公司名稱
                strBody = strBody.Replace("€5", myOtDNO)

                dt = New DataTable
                dt1 = New DataTable
                ' The left join keeps the TBB009 row even when TBA037 has no match, leaving Uname,
                ' UTel and Adds null. The & "" used below turns such DBNull values into text.
                Sql = " select b.C02 as Uname, b.C08 as UTel,b.C46+' '+ b.C47 as Adds" & _
                ",a.C39,a.C42,a.C40" & _
                 " from (TBB009 as a left join TBA037 as b on a.C04=b.A01)  where a.A01='" & Replace(strA01NO, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt)
                strarea = "" '物流方式
                strtarea = "" '追蹤號碼
                DText = ""
                If PuC108 = "A" Then '若有開啟物流API
                    If ComboM5.SelectedValue = "A" AndAlso (dt.Rows(0).Item("C39").ToString.Trim <> "") Then '顯示物流公司
                        Sql = "select a.C01 +' '+ b.C01 from TBA103 a left join TBA104 b on a.A01=b.A01 " & _
                        " where a.A01='" & dt.Rows(0).Item("C39").ToString.Trim.Replace("'", "''") & "'" & _
                        " and b.A02='" & dt.Rows(0).Item("C42").ToString.Trim.Replace("'", "''") & "'"


                        strarea = Fun_GetData(AdoConn1, Sql, False)
                        If strarea <> "" Then
                            strarea = fw("物流方式：" & strarea)
                        End If
                    End If
                    If ComboM6.SelectedValue = "A" And (dt.Rows(0).Item("C39").ToString.Trim <> "") Then '顯示追蹤號碼
                        Sql = "select C04 from TBA103" & _
                        " where A01='" & dt.Rows(0).Item("C39").ToString.Trim.Replace("'", "''") & "'"
                        strtarea = Fun_GetData(AdoConn1, Sql, False)
                        If dt.Rows(0).Item("C40").ToString.Trim() + "" = "" Then
                            strtarea = ""
                        Else
                            pub_open_Logistics_http(dt.Rows(0).Item("C39") & "", dt.Rows(0).Item("C40") & "", False, strtarea)
                            strtarea = fw(" 物流單號：" & dt.Rows(0).Item("C40").ToString.Trim & " <a href=" & strtarea & ">查看進度</a>")
                        End If
                    End If

                End If


                If strarea <> "" Then
                    DText = DText & strarea
                End If
                If strtarea <> "" Then
                    DText = DText & strtarea
                End If


                strBody = strBody.Replace("€6", dt.Rows(0).Item("Uname") & "") '對象客戶聯絡人
                strBody = strBody.Replace("€7", dt.Rows(0).Item("UTel") & "") '對象客戶聯絡電話
                If DText <> "" Then
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds") & "<br><br>" & DText) '對象客戶地址
                Else
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds") & "") '對象客戶地址
                End If

                Sql = " select '1' as sn,a.C01 as PID ,b.C01 as PName,a.C02 as Num " & _
                " from TBB011 a left join TBA011 b on a.C01=b.A01" & _
                " where a.C17='' and a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " union " & _
                " select '2' as sn,a.C01 as PID ,b.C01 as PName,a.C22 as Num " & _
                " from TBB010 a  left join TBA015 b on a.C01=b.A01" & _
                " where a.C24='' and a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " union " & _
                " select '0' as sn,a.C01 as PID ,b.C01 as PName,a.C02 as Num " & _
                " from TBB011GR a left join TBA011 b on a.C01=b.A01" & _
                " where a.A01='" & Replace(strA01NO, "'", "''") & "'" & _
                " order by sn"
                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
                ' Whatever fun_Imagehttp_電子發票 appends to k1 replaces €91. This must happen before
                ' the €9 replacement, because €9 is a prefix of €91 and would otherwise consume
                ' it.
                Dim k1 As New System.Text.StringBuilder
                Call fun_Imagehttp_電子發票(k1)
                strBody = strBody.Replace("€91", k1.ToString) '自訂條碼、列印條碼、發票上的QR Code
                worddo1 = "<table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0>"
                ' This uses the same striped item layout as the shipment mode, built from the
                ' non-L tables.
                For K As Integer = 0 To dt1.Rows.Count - 1
                    UUserName = ""
                    If K Mod 2 = 1 Then
                        UUserName = ";background-color:#fcfcf9"

                    Else
                        UUserName = ""

                    End If

                    worddo1 = worddo1 & "<tr><td width=2.673%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0;border-bottom:1px dotted #999><tr><td width=3.546%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0><tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr>"
                    worddo1 = worddo1 & "<tr><td height=17 colspan=2 style=color:#999;font-size:1.08em;padding:0;margin:0" & UUserName & ">" & dt1.Rows(K).Item("PID") & "</td></tr>"
                    worddo1 = worddo1 & "<tr><td  width=70% height=25 style=color:#333;font-size:1.33em;padding:0;margin:0;" & UUserName & ">" & dt1.Rows(K).Item("PName") & "</td>"
                    worddo1 = worddo1 & "<td  width=30% height=25 style=color:#333;font-size:1.33em;text-align:right;padding:0;margin:0;" & UUserName & ">　X　" & FormatRound(dt1.Rows(K).Item("Num"), False, False) & "</td></tr>"
                    worddo1 = worddo1 & "<tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr></table></td><td width=3.546%>&nbsp;</td></tr></table></td><td width=2.673%>&nbsp;</td></tr>"
                Next
                worddo1 = worddo1 & "</table>"
                strBody = strBody.Replace("€9", worddo1)

            ' Tracking modes. worddo is still empty when strM1 is built, so nothing is inserted
            ' between txtM2 and txtM3; the same variable is reused later for the item table.
            Case "10.1", "10.2"
                '追蹤
                Dim worddo As String = ""
                strM1 = (txtM1.Text.Trim) & IIf(ComboM1.SelectedValue = "A", strName, "") & txtM2.Text.Trim _
                            & worddo & txtM3.Text
                strBody = strBody.Replace("€3", strM1.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€12", txtE1.Text.Trim.Replace(vbLf, "<br/>")) '信件內容
                strBody = strBody.Replace("€13", msgBottom_Warn) '信件下方警告
                strBody = strBody.Replace("€11", PuStoreName) '對象客戶
                strBody = strBody.Replace("€4", "") '配送公司名稱
                strBody = strBody.Replace("€5", out_date) '配送的預計日期


                Dim Sql As String
                Dim dt As DataTable
                Dim dt1 As DataTable
                Dim UUserName As String
                Dim strtarea As String
                Dim strarea As String
                Dim DText As String

                dt = New DataTable
                dt1 = New DataTable
                ' Same header query as the invoice mode, assembled piece by piece.
                Sql = " select b.C02 as Uname"
                Sql = Sql & ",b.C08 as UTel,b.C46+' '+ b.C47 as Adds"
                Sql = Sql & ",a.C39,a.C42,a.C40"
                Sql = Sql & " from (TBB009 as a left join TBA037 as b on a.C04=b.A01)  where a.A01='" & Replace(strA01NO, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt)
                strarea = "" '物流方式
                strtarea = "" '追蹤號碼
                DText = ""
                If PuC108 = "A" Then '若有開啟物流API
                    Dim btb As String
                    Dim buy As String
                    ' btb and buy hold the carrier and tracking-code SQL. The rules for showing
                    ' each line match the invoice mode.
                    If ComboM5.SelectedValue = "A" AndAlso (dt.Rows(0).Item("C39").ToString.Trim <> "") Then '顯示物流公司
                        btb = "select a.C01 +' '+ b.C01 from TBA103 a left join TBA104 b on a.A01=b.A01 " & _
                        " where a.A01='" & dt.Rows(0).Item("C39").ToString.Trim.Replace("'", "''") & "'" & _
                        " and b.A02='" & dt.Rows(0).Item("C42").ToString.Trim.Replace("'", "''") & "'"

                        strarea = Fun_GetData(AdoConn1, btb, False)
                        If strarea <> "" Then
                            strarea = fw("物流方式：" & strarea)
                        End If
                    End If
                    If ComboM6.SelectedValue = "A" And (dt.Rows(0).Item("C39").ToString.Trim <> "") Then '顯示追蹤號碼
                        buy = "select C04 from TBA103" & _
                        " where A01='" & dt.Rows(0).Item("C39").ToString.Trim.Replace("'", "''") & "'"
                        strtarea = Fun_GetData(AdoConn1, buy, False)
                        If dt.Rows(0).Item("C40").ToString.Trim() + "" = "" Then
                            strtarea = ""
                        Else
                            pub_open_Logistics_http(dt.Rows(0).Item("C39") & "", dt.Rows(0).Item("C40") & "", False, strtarea)
                            strtarea = fw(" 物流單號：" & dt.Rows(0).Item("C40").ToString.Trim & " <a href=" & strtarea & ">查看進度</a>")
                        End If
                    End If

                End If


                If strarea <> "" Then
                    DText = DText & strarea
                End If
                If strtarea <> "" Then
                    DText = DText & strtarea
                End If


                strBody = strBody.Replace("€6", dt.Rows(0).Item("Uname") & "") '對象客戶聯絡人
                strBody = strBody.Replace("€7", dt.Rows(0).Item("UTel") & "") '對象客戶聯絡電話
                If DText <> "" Then
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds") & "<br><br>" & DText) '對象客戶地址
                Else
                    strBody = strBody.Replace("€8", dt.Rows(0).Item("Adds") & "") '對象客戶地址
                End If
                ' 10.1 lists TBB011 lines with an empty C17, and 10.2 lists TBB010 lines with an
                ' empty C24. Each is limited to A03 equal to strA03_追蹤 as rendered by SqlInsert,
                ' so there is no union and no sn grouping here.
                If strfrm = "10.1" Then
                    Sql = " select '1' as sn,a.C01 as PID ,b.C01 as PName,a.C02 as Num "
                    Sql = Sql & " from TBB011 a left join TBA011 b on a.C01=b.A01 "
                    Sql = Sql & " where a.C17='' and a.A01='" & Replace(strA01NO, "'", "''") & "'"
                    Sql = Sql & String.Format(" and a.A03={0}", SqlInsert(strA03_追蹤, True))

                Else
                    Sql = " select '2' as sn,a.C01 as PID ,b.C01 as PName,a.C22 as Num "
                    Sql = Sql & " from TBB010 a  left join TBA015 b on a.C01=b.A01 "
                    Sql = Sql & " where a.C24='' and a.A01='" & Replace(strA01NO, "'", "''") & "'"
                    Sql = Sql & String.Format(" and a.A03={0}", SqlInsert(strA03_追蹤, True))

                End If


                AdoConn1.objCmd.CommandText = Sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt1)
                Dim k1 As New System.Text.StringBuilder
                ' €91 is filled from fun_Imagehttp_追蹤 before €9, for the same prefix reason as in
                ' the invoice mode.
                Call fun_Imagehttp_追蹤(k1)
                strBody = strBody.Replace("€91", k1.ToString) '自訂條碼、列印條碼、發票上的QR Code
                worddo = "<table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0>"
                ' Same striped row layout as the other modes, written into worddo.
                For K As Integer = 0 To dt1.Rows.Count - 1
                    UUserName = ""
                    If K Mod 2 = 1 Then
                        UUserName = ";background-color:#fcfcf9"

                    Else
                        UUserName = ""

                    End If

                    worddo = worddo & "<tr><td width=2.673%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0;border-bottom:1px dotted #999><tr><td width=3.546%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0><tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr>"
                    worddo = worddo & "<tr><td height=17 colspan=2 style=color:#999;font-size:1.08em;padding:0;margin:0" & UUserName & ">" & dt1.Rows(K).Item("PID") & "</td></tr>"
                    worddo = worddo & "<tr><td  width=70% height=25 style=color:#333;font-size:1.33em;padding:0;margin:0;" & UUserName & ">" & dt1.Rows(K).Item("PName") & "</td>"
                    worddo = worddo & "<td  width=30% height=25 style=color:#333;font-size:1.33em;text-align:right;padding:0;margin:0;" & UUserName & ">　X　" & FormatRound(dt1.Rows(K).Item("Num"), False, False) & "</td></tr>"
                    worddo = worddo & "<tr><td width=100% height=8 colspan=2 style=font-size:8px;line-height:8px>&nbsp;</td></tr></table></td><td width=3.546%>&nbsp;</td></tr></table></td><td width=2.673%>&nbsp;</td></tr>"
                Next
                worddo = worddo & "</table>"
                strBody = strBody.Replace("€9", worddo)
        End Select

    End Sub

End Class
