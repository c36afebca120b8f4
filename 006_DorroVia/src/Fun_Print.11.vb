' Builds the printable text and data for sales invoices and payment reports, and provides helpers
' for line wrapping, item labels, printer lookup and string clean-up. subGetTbx fills a DataTable
' with one invoice row, mixing the on-screen form fields with company data. PrnInvoiceEnd then
' reads row 0 of that table, and the form's total labels, to append the footer to the print string
' the caller passes by reference. RE_pay_tb builds a temporary table of receipt totals per payment
' code, reads it into the caller's table and drops it again. The other functions mostly change
' their ByRef string argument and return a success flag.
Partial Module Fun_Print


    ''' <summary>
    ''' Appends the invoice footer to cnPrint (ByRef); the return value is always True. big1 selects
    ''' the full layout with amounts, otherwise spacing lines and blank cells of the same widths are
    ''' written. Only a negative out_line is honoured: its absolute value is how many of the two
    ''' optional blank lines in the full layout to skip. Zero or positive becomes 0. For example, -2
    ''' skips the line after the page text and the line before the totals.
    ''' </summary>
    Private Function PrnInvoiceEnd(ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByRef intPage As Integer, ByVal bolPOS As Boolean, Optional ByVal big1 As Boolean = True, Optional ByVal out_line As Integer = 0) As Boolean
        If out_line < 0 Then
            out_line = Math.Abs(out_line)
        Else
            out_line = 0
        End If

        If big1 = True Then
            If out_line > 0 Then
                out_line -= 1
            Else
                cnPrint &= LineS(1)
            End If
            If intPage = 1 Then '只有一頁結尾不印、
                ' A one-page invoice needs no page label, so the "頁:1" text already in the header
                ' is removed from the whole accumulated string.
                cnPrint = cnPrint.Replace(Fun_frmAuto.fw("頁:1"), "")
            Else
                '一般頁國分頁結尾
                cnPrint = cnPrint & PrnStr(36, "共" & intPage & "頁，分頁結束", False)
                cnPrint &= LineS(1)

            End If
            '增加付現與找零
            If bolPOS Then
                ' Reads row 0 of tbx, so tbx must hold at least one row with 實付 and 找零 columns.
                ' subGetTbx adds those columns only in its bolPos branch. The cash and change
                ' lines appear only when something was actually paid.
                If CDBL_X(tbx.Rows(0)("實付")) > 0 Then
                    cnPrint &= Space(16) & PrnStr(8, "付現：", False) & PrnStr(12, FormatRound(tbx.Rows(0)("實付")), True) & LineS(1) & Space(16) & PrnStr(8, "找零：", False) & PrnStr(12, FormatRound(tbx.Rows(0)("找零")), True)
                    cnPrint &= LineS(1)
                End If
            End If

        Else
            '小發票算一行所以小發票若出現實付則再多空兩行
            If bolPOS Then
                If CDBL_X(tbx.Rows(0)("實付")) > 0 Then
                    ' Reserves three lines where the full layout would have used the page line
                    ' plus the two cash lines, keeping later lines at the same height.
                    cnPrint &= LineS(3)
                Else

                    cnPrint &= LineS(1)
                End If

            Else
                cnPrint &= LineS(1)
            End If

        End If
        If out_line > 0 And big1 = True Then
            out_line -= 1
        Else
            cnPrint &= LineS(1)
        End If

        ''''總計一行
        If big1 = True Then
            ' Dispatch is on the form's Name string, not its type. A form with any other name gets
            ' no total lines at all. Each total is indented 16 spaces, with an 8-wide label and a
            ' 12-wide amount.
            If formx.Name = "frmDSInvoice" Then
                cnPrint = cnPrint & Space(16) & PrnStr(8, "銷售額：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoice).lblC06.Text), True) & LineS(1) & Space(16) & PrnStr(8, "營業稅：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoice).lblC07.Text), True) & LineS(1) & Space(16) & PrnStr(8, "總　計：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoice).lbltotal.Text), True)

            ElseIf formx.Name = "frmDSInvoiceSaveM" Then
                cnPrint = cnPrint & Space(16) & PrnStr(8, "銷售額：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoiceSaveM).lblC06.Text), True) & LineS(1) & Space(16) & PrnStr(8, "營業稅：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoiceSaveM).lblC07.Text), True) & LineS(1) & Space(16) & PrnStr(8, "總　計：", False) & PrnStr(12, FormatRound(CType(formx, frmDSInvoiceSaveM).lbltotal.Text), True)
            ElseIf formx.Name = "frmDSInvoiceBatch" Then
                ' The batch form has no on-screen totals, so amounts come from row 0 of tbx
                ' instead.
                cnPrint = cnPrint & Space(16) & PrnStr(8, "銷售額：", False) & PrnStr(12, FormatRound(tbx.Rows(0)("銷售額")), True) & LineS(1) & Space(16) & PrnStr(8, "營業稅：", False) & PrnStr(12, FormatRound(tbx.Rows(0)("營業稅")), True) & LineS(1) & Space(16) & PrnStr(8, "總　計：", False) & PrnStr(12, FormatRound(tbx.Rows(0)("含稅總額")), True)
            End If
        Else
            If formx.Name = "frmDSInvoice" Then
                ' Writes three empty padded rows with the same widths as the totals, so the small
                ' layout keeps the same number of lines.
                cnPrint = cnPrint & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True)
            ElseIf formx.Name = "frmDSInvoiceSaveM" Then
                cnPrint = cnPrint & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True)
            ElseIf formx.Name = "frmDSInvoiceBatch" Then
                cnPrint = cnPrint & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True) & LineS(1) & Space(16) & PrnStr(8, "", False) & PrnStr(12, "", True)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' 增加帳單匯出時GETDATA
    ''' </summary>
    Public Sub subGetTbx(ByRef formx As Form, ByRef tbx As DataTable, ByVal strA01 As String, Optional ByVal bolPos As Boolean = False)

        Dim StrS As String
        Dim tx1 As TextBox
        Dim tx2 As TextBox
        Dim tx3 As TextBox
        Dim tx4 As TextBox
        Dim tx5 As TextBox


        ' Any form not named frmDSInvoice is cast to frmDSInvoiceSaveM. Passing another form type
        ' raises an InvalidCastException.
        If formx.Name = "frmDSInvoice" Then
            tx1 = CType(formx, frmDSInvoice).txtC01
            tx2 = CType(formx, frmDSInvoice).TxtC02
            tx3 = CType(formx, frmDSInvoice).txtC03
            tx4 = CType(formx, frmDSInvoice).txtC09
            tx5 = CType(formx, frmDSInvoice).txtC12
        Else
            tx1 = CType(formx, frmDSInvoiceSaveM).txtC01
            tx2 = CType(formx, frmDSInvoiceSaveM).TxtC02
            tx3 = CType(formx, frmDSInvoiceSaveM).txtC03
            tx4 = CType(formx, frmDSInvoiceSaveM).txtC09
            tx5 = CType(formx, frmDSInvoiceSaveM).txtC12
        End If

        ' With no invoice key, a single placeholder row is built from the typed fields, with a
        ' fixed A01. It takes company details from the warehouse of the first TBB009 row returned.
        If strA01.Trim = "" Then
            ' Each typed value is embedded as a SQL literal, so embedded single quotes are doubled
            ' first.
            StrS = "select top 1 '1234567890' as A01,'" & tx2.Text.Replace("'", "''") & "' as 發票抬頭,'" & tx3.Text.Replace("'", "''") & "' as 統一編號, " & _
                   "'" & tx1.Text.Replace("'", "''") & " " & tx5.Text.Replace("'", "''") & "' as 發票時間,'" & tx4.Text.Replace("'", "''") & "' as 發票備註, " & _
                   "b.C250 as 營業地址, b.C02 as 公司電話,b.C72 as 公司名稱,b.C37 as 公司統編 from TBB009 a left join TBA001WH b on a.C43=b.A01 "

        ElseIf bolPos = True Then

            ' The POS branch also reads paid and change amounts from the owner form. It requires
            ' formx.Owner to be a frmDailySalePOSEZ.
            StrS = "select a.*,'" & tx2.Text.Replace("'", "''") & "' as 發票抬頭,'" & tx3.Text.Replace("'", "''") & "' as 統一編號, " & _
                   "'" & tx1.Text.Replace("'", "''") & " " & tx5.Text.Replace("'", "''") & "' as 發票時間,'" & tx4.Text.Replace("'", "''") & "' as 發票備註, " & _
                   FormatRound(CType(formx.Owner, frmDailySalePOSEZ).TxtMoney.Text, True) & " as 實付," & FormatRound(CType(formx.Owner, frmDailySalePOSEZ).TxtReturn.Text, True) & " as 找零," & _
                   "c.C250 as 營業地址, c.C02 as 公司電話,c.C72 as 公司名稱,c.C37 as 公司統編 from (TBB009 a "
            StrS = StrS & (" left join TBA037 b on a.C04=b.A01)left join TBA001WH c on a.C43=c.A01 where a.A01=" & SqlInsert(strA01))

        Else
            StrS = "select a.*,'" & tx2.Text.Replace("'", "''") & "' as 發票抬頭,'" & tx3.Text.Replace("'", "''") & "' as 統一編號, " & _
                   "'" & tx1.Text.Replace("'", "''") & " " & tx5.Text.Replace("'", "''") & "' as 發票時間,'" & tx4.Text.Replace("'", "''") & "' as 發票備註, " & _
                   "c.C250 as 營業地址, c.C02 as 公司電話,c.C72 as 公司名稱,c.C37 as 公司統編 from (TBB009 a "
            StrS = StrS & (" left join TBA037 b on a.C04=b.A01) left join TBA001WH c on a.C43=c.A01 where a.A01=" & SqlInsert(strA01))

        End If

        AdoConn1.objCmd.CommandText = StrS
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbx)
    End Sub

    ''' <summary>
    ''' Returns one item's printed label. When o_strPS contains the marker "!@#$%~", the running
    ''' counter xgi (ByRef) is stepped back by one and the number prefix is dropped. PuC43 chooses
    ''' the content: Y gives the Item plus "_" plus the text, A gives the barcode plus "_" plus the
    ''' text, B gives the Item alone, and anything else gives the text alone. Example: xgi=3, PuC242
    ''' not "B", PuC43="Y", Item "A01", o_strPS "red" gives pic_str &amp; "3）A01_red".
    ''' </summary>
    Public Function PUC43_F(ByRef xgi As Int32, ByRef tb1 As DataTable, ByVal xi As Int32, ByVal o_strPS As String, Optional ByVal pic_str As String = "", Optional ByVal no_print As Boolean = False) As String

        Dim outPS As String = ""
        Dim str1 As String = ""
        If InStr(o_strPS, "!@#$%~") <> 0 Then
            no_print = True
            xgi -= 1
        End If
        If no_print = True Then
            str1 = ""
        Else
            str1 = IIf(PuC242 = "B", "", xgi.ToString & "）")
        End If

        If PuC43 = "Y" Then
            outPS = pic_str & str1 & Trim(tb1.Rows(xi)("Item")) & "_" & o_strPS

        ElseIf PuC43 = "A" Then
            outPS = pic_str & str1 & Trim(tb1.Rows(xi)("Item條碼")) & "_" & o_strPS

        ElseIf PuC43 = "B" Then
            outPS = pic_str & str1 & Trim(tb1.Rows(xi)("Item"))

        Else
            outPS = pic_str & str1 & o_strPS

        End If

        Return outPS

    End Function


    '----------------------------------------------------------------------------
    '功    能：檢查本機是否有安裝指定之印表機
    '輸入參數：printer-印表機名稱。例如:"Microsoft Office Document Image Writer"
    '傳回值：  已安裝					        True
    '          未安裝					        False
    Public Function find_printer(ByVal printer As String) As Boolean
        Dim flag As Boolean = False
        Dim prtname As String
        ' The match is an exact, case-sensitive string comparison with each installed printer
        ' name, stopping at the first hit.
        For Each prtname In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If printer = prtname Then
                flag = True
                Exit For
            End If
        Next
        Return flag
    End Function

    ''' <summary>
    ''' 傳入一個字串match in 每個字以ASCK大小判斷是2個字或單一字，當累積大於list1則需換行，並傳出一個已換行的字串,如果是多筆資料的字串處理，則帶入第三參數(查詢前此參數為空白字串)，當傳入一隻有換行的字串則必須帶入第四參數(查詢前此參數為空白字串)
    ''' </summary>
    Public Function str_enter(ByVal restr As String, ByVal list1 As Integer, Optional ByVal addstr As String = "", Optional ByVal title_str As String = "") As String
        Dim put_arr() As Char = restr.ToCharArray
        Dim str_add As String = ""
        Dim intC1 As Integer = 0
        For xi As Integer = 0 To UBound(put_arr)
            intC1 += IIf(AscW(put_arr(xi)) > 255, 2, 1)

            If intC1 > 2 And intC1 > list1 Then
                str_add &= vbLf & title_str & CStr(put_arr(xi)) & addstr
                intC1 = 0
            Else
                str_add &= put_arr(xi)
            End If
        Next
        Return str_add
    End Function

    ''' <summary>
    ''' 此為印CSV明細所使用之據點欄位名稱處理
    ''' </summary>
    Public Function TIT_AD(ByRef ComboWarehouse As ComboBox, ByRef strWH As String) As Boolean


        If PuC109 = "B" Then
            strWH = ""  '不出現任何單頭時
        Else
            If Trim(ComboWarehouse.SelectedValue & "") = "" Then
                strWH = pub_全據點
            Else
                ' Removes the selected code from the displayed text. For example, text "W01 台北"
                ' with value "W01" leaves " 台北", and the leading space is kept.
                strWH = ComboWarehouse.Text.Replace(ComboWarehouse.SelectedValue.ToString.Trim, "")
            End If
        End If

        Return True
    End Function


    ''' <summary>
    ''' Fills tb1 with receivable, received and outstanding totals per payment code for a date
    ''' range. Outstanding equals C37 minus C38, so 500 billed and 300 received gives 200. A
    ''' non-empty time1 also filters a.C02 between time1 and time2. hid limits to one branch, and
    ''' instrWh is placed raw inside IN (...), so it must already be a quoted, comma-separated list.
    ''' </summary>
    Public Function RE_pay_tb(ByVal B_date As String, ByVal E_date As String, ByRef tb1 As DataTable, _
                              Optional ByVal hid As String = "", Optional ByVal return1 As Boolean = False, _
                              Optional ByVal time1 As String = "", Optional ByVal time2 As String = "", _
                              Optional ByVal instrWh As String = "", Optional ByVal le顯示據點名稱 As Boolean = False) As Boolean
        Dim StrS As String = ""
        Dim blok As Boolean = False  '是否成功
        Dim VbS As New System.Text.StringBuilder

        '因為這一段是取應收、已收、未收會由於各小單交易的結帳而使總帳左右對不上才特意去求取，如果是整合帳或除單則不用這麼累了所以可以用現成的帳內資料來組字串，當然第三項的金額還是
        '要重新計算，因為未收款項是交易必然會有差異的

        B_date = If(B_date, "").Replace("'", "''")
        E_date = If(E_date, "").Replace("'", "''")
        hid = If(hid, "").Replace("'", "''")
        time1 = If(time1, "").Replace("'", "''")
        time2 = If(time2, "").Replace("'", "''")

        ' SELECT INTO fails if the target table already exists, so any leftover temp table is
        ' dropped before it is rebuilt.
        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("RE_pay_tb20170216"), 0, False, "")
        Dim strTime1 As String = "" 'a.單頭時間
        If time1 <> "" Then
            strTime1 = " and a.C02 between '" & time1 & "' and '" & time2 & "'"
        End If


        VbS.Clear()

        If le顯示據點名稱 = False Then
            StrS = "select a.C46 as 收款代碼,"
            StrS &= Ft_IIF_ISnull_MAX("b.C01", "''") & " as 收款方式,"
            StrS &= Ft_IIF_ISnull_Sum("a.C37") & " as 應收款項,"
            StrS &= Ft_IIF_ISnull_Sum("a.C38") & " as 已收款項,"
            StrS &= Ft_IIF_ISnull_Sum("a.C37") & "-" & Ft_IIF_ISnull_Sum("a.C38") & " as 未收款項 "
            StrS &= " into " & Ft_TableTemp("RE_pay_tb20170216") & " from TBB009 a "
            StrS &= " left join TBB009AC b on a.C46 = b.A01"
            ' Orders with code 00000 are excluded here because their split payments are added from
            ' TBB009AR in the insert that follows. Codes '' and 00004 are left out of the report
            ' entirely.
            StrS &= " where a.C46 not in ('','00004','00000') "
            StrS &= " and a.C01 between '" & B_date & "' and '" & E_date & "' "
            StrS &= strTime1
            If hid <> "" Then
                StrS &= " and a.C43='" & hid & "'"
            End If
            If instrWh.Trim <> "" Then
                StrS &= " and a.C43 in (" & instrWh & ")"
            End If
            StrS &= " group by a.C46"

            VbS.AppendLine(StrS)
            StrS = " insert into " & Ft_TableTemp("RE_pay_tb20170216")
            '加入小單
            StrS &= " select b.A03 as 收款代碼,"
            StrS &= Ft_IIF_ISnull_MAX("c.C01", "''") & " as 收款方式,"
            StrS &= Ft_IIF_ISnull_Sum("b.C01") & " as 應收款項,"
            StrS &= Ft_IIF_ISnull_Sum("b.C02") & " as 已收款項,"
            StrS &= Ft_IIF_ISnull_Sum("b.C01") & "-" & Ft_IIF_ISnull_Sum("b.C02") & " as 未收款項 "
            StrS &= " from ((TBB009 a left join TBB009AR b on a.A01 = b.A01)"
            StrS &= " left join TBB009AC c on b.A03=c.A01)"
            StrS &= " where a.C46 in ('00000') "
            StrS &= " and a.C01 between '" & B_date & "' and '" & E_date & "'"
            StrS &= strTime1
            If hid <> "" Then
                StrS &= " and a.C43='" & hid & "'"
            End If
            If instrWh.Trim <> "" Then
                StrS &= " and a.C43 in (" & instrWh & ")"
            End If
            StrS &= " group by b.A03"
            VbS.AppendLine(StrS)
            ' Both statements go to the server as one batch, and the insert depends on the table
            ' created by the first.
            Exec_SqlMSAC(AdoConn1, VbS, False, Nothing, Nothing)

            StrS = "select 收款代碼,"
            StrS &= "收款方式,"
            StrS &= "sum(應收款項) as 應收款項,"
            StrS &= "sum(已收款項) as 已收款項,"
            StrS &= "sum(未收款項) as 未收款項"
            StrS &= " from " & Ft_TableTemp("RE_pay_tb20170216")
            ' Grouping again merges the order-level rows and the split-payment rows that share a
            ' payment code.
            StrS &= " group by 收款代碼,收款方式"

            '退貨的金額需單獨列一行在表上
            If return1 = True Then
                StrS &= " union all "
                StrS &= "select '99999' as 收款代碼,"
                StrS &= "'銷售退回' as 收款方式,"
                ' Returns appear as one row coded 99999 with the amounts negated. For example,
                ' C31=100 and C32=5 give -105 receivable, 0 received and -105 outstanding.
                StrS &= "(" & Ft_IIF_ISnull_Sum("a.C31") & "+" & Ft_IIF_ISnull_Sum("a.C32") & ") * -1 as 應收款項,"
                StrS &= " 0 as 已收款項,"
                StrS &= "(" & Ft_IIF_ISnull_Sum("a.C31") & "+" & Ft_IIF_ISnull_Sum("a.C32") & ") * -1 as 未收款項"
                StrS &= " from TBB009R a "
                StrS &= " where a.C01 between '" & B_date & "' and '" & E_date & "'"
                StrS &= strTime1
                If hid <> "" Then
                    StrS &= " and a.C43='" & hid & "'"
                End If
                If instrWh.Trim <> "" Then
                    StrS &= " and a.C43 in (" & instrWh & ")"
                End If

            End If
        Else '顯示據點名稱
            StrS = "select a.C46 as 收款代碼,"
            StrS &= Ft_IIF_ISnull_MAX("b.C01", "''") & " as 收款方式,"
            StrS &= Ft_IIF_ISnull_Sum("a.C37") & " as 應收款項,"
            StrS &= Ft_IIF_ISnull_Sum("a.C38") & " as 已收款項,"
            StrS &= Ft_IIF_ISnull_Sum("a.C37") & "-" & Ft_IIF_ISnull_Sum("a.C38") & " as 未收款項"
            ' This branch keeps the warehouse code on every temp row so totals can be split and
            ' labelled by branch.
            StrS &= ",a.C43 as WHID"
            StrS &= " into " & Ft_TableTemp("RE_pay_tb20170216") & " from (TBB009 a "
            StrS &= " left join TBB009AC b on a.C46 = b.A01)"
            StrS &= " where a.C46 not in ('','00004','00000') "
            StrS &= " and a.C01 between '" & B_date & "' and '" & E_date & "' "
            StrS &= strTime1
            If hid <> "" Then
                StrS &= " and a.C43='" & hid & "'"
            End If
            If instrWh.Trim <> "" Then
                StrS &= " and a.C43 in (" & instrWh & ")"
            End If
            StrS &= " group by a.C46,a.C43"
            VbS.AppendLine(StrS)
            StrS = " insert into " & Ft_TableTemp("RE_pay_tb20170216")
            '加入小單
            StrS &= " select b.A03 as 收款代碼,"
            StrS &= Ft_IIF_ISnull_MAX("c.C01", "''") & " as 收款方式,"
            StrS &= Ft_IIF_ISnull_Sum("b.C01") & " as 應收款項,"
            StrS &= Ft_IIF_ISnull_Sum("b.C02") & " as 已收款項,"
            StrS &= Ft_IIF_ISnull_Sum("b.C01") & "-" & Ft_IIF_ISnull_Sum("b.C02") & " as 未收款項 "
            StrS &= ",a.C43 as WHID"
            StrS &= " from ((TBB009 a left join TBB009AR b on a.A01 = b.A01)"
            StrS &= " left join TBB009AC c on b.A03=c.A01)"
            StrS &= " where a.C46 in ('00000') "
            StrS &= " and a.C01 between '" & B_date & "' and '" & E_date & "'"
            StrS &= strTime1
            If hid <> "" Then
                StrS &= " and a.C43='" & hid & "'"
            End If
            If instrWh.Trim <> "" Then
                StrS &= " and a.C43 in (" & instrWh & ")"
            End If
            StrS &= " group by b.A03,a.C43"
            VbS.AppendLine(StrS)

            If return1 = True Then
                ' Here returns go into the temp table grouped by branch, rather than through a
                ' union, so they pick up the branch name in the final select.
                StrS = " insert into " & Ft_TableTemp("RE_pay_tb20170216")
                StrS &= " select '99999' as 收款代碼,"
                StrS &= "'銷售退回' as 收款方式,"
                StrS &= "(" & Ft_IIF_ISnull_Sum("a.C31") & "+" & Ft_IIF_ISnull_Sum("a.C32") & ") * -1 as 應收款項,"
                StrS &= " 0 as 已收款項,"
                StrS &= "(" & Ft_IIF_ISnull_Sum("a.C31") & "+" & Ft_IIF_ISnull_Sum("a.C32") & ") * -1 as 未收款項"
                StrS &= ",a.C43 as WHID"
                StrS &= " from TBB009R a "
                StrS &= " where a.C01 between '" & B_date & "' and '" & E_date & "'"
                StrS &= strTime1
                If hid <> "" Then
                    StrS &= " and a.C43='" & hid & "'"
                End If
                If instrWh.Trim <> "" Then
                    StrS &= " and a.C43 in (" & instrWh & ")"
                End If
                StrS &= " group by a.C43"
                VbS.AppendLine(StrS)
            End If

            Exec_SqlMSAC(AdoConn1, VbS, False, Nothing, Nothing)

            StrS = "select a.收款代碼,"
            ' Prefixes each payment name with the trimmed TBA106 branch name, for example
            ' "Taipei_Cash". Rows are ordered by branch and then by code.
            StrS &= "rtrim(b.C01) +'_'+ a.收款方式 as 收款方式,"
            StrS &= "sum(a.應收款項) as 應收款項,"
            StrS &= "sum(a.已收款項) as 已收款項,"
            StrS &= "sum(a.未收款項) as 未收款項"
            StrS &= " from " & Ft_TableTemp("RE_pay_tb20170216") & " a left join TBA106 b on a.WHID=b.A01"
            StrS &= " group by a.收款代碼,a.收款方式,a.WHID,b.C01"
            StrS &= " order by a.WHID,a.收款代碼"
        End If

        ' The read must run before the drop below, because it selects from the temp table.
        If Fun_GetData(AdoConn1, StrS, tb1, False) = True Then
            blok = True
        Else
            blok = True

        End If

        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("RE_pay_tb20170216"), 0, False, "")

        Return blok

    End Function

    Public Function fun_RP_sysflag_Replace(ByRef strTs As String) As Boolean
        'REpShopFlag
        Try
            If strTs.Trim <> "" Then
                ' Removes every occurrence of "API" from strTs (ByRef). It returns False only if
                ' an exception is raised.
                strTs = strTs.Replace("API", "")
            End If

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Works on strTs in place and returns False only when an exception is raised.
    ''' </summary>
    Public Function fun_RP_sys顧客備註(ByRef strTs As String) As Boolean
        Try
            Dim _01 As Boolean = True
            If strTs.Trim <> "" Then
                If strTs.IndexOf("【蝦皮帳號】") > 0 Then
                    _01 = True
                End If
                If strTs.IndexOf("【露天帳號】") > 0 Then
                    _01 = True
                End If
                If _01 = False Then
                    strTs = ""
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Removes both substrings from byFlag in turn. Blank substrings are skipped because
    ''' String.Replace throws on an empty search value.
    ''' </summary>
    Public Function pub_商品折扣_Replace(ByRef byFlag As String, ByVal by_取代字1 As String, ByVal by_取代字2 As String) As Boolean
        Try
            If byFlag.Trim <> "" AndAlso by_取代字1.Trim <> "" Then
                byFlag = byFlag.Replace(by_取代字1, "")
            End If

            If byFlag.Trim <> "" AndAlso by_取代字2.Trim <> "" Then
                byFlag = byFlag.Replace(by_取代字2, "")
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Module
