' Builds the plain-text A4 slip for a sale, order or return, and splits the detail rows across
' pages with a fixed row count. PrnXA431 walks tby row by row and writes a service column and a
' product column side by side on each line. At the top of every page it calls PrnXA4Head for the
' document number, date and customer block, and it closes each page with PrnXA4End. Page text
' collects in the ByRef cnPrint: each full page is copied to prPrintStr and sent to the calling
' form's PrintDocument1, while the last page stays in cnPrint for the caller.
Imports System.Drawing.Printing
Partial Module Fun_Print


    ''' <summary>
    ''' These offsets are added to the fixed widths given to PrnStr and SpaceFlag: A4_font_tit to
    ''' the 107-wide header and separator lines, the A431 fields to the columns. num1, num2 and all
    ''' each widen one service column and one product column at once, so changing one shifts both
    ''' halves of a line.
    ''' </summary>
    Public A4_font_tit As Integer
    Public A431_font_num2 As Integer
    Public A431_font_num1 As Integer
    Public A431_font_item As Integer
    Public A431_font_ser As Integer
    Public A431_font_all As Integer

    ''' <summary>
    ''' tbx supplies the single header row (row 0) and tby the detail rows; tbz matters here only in
    ''' the both-empty check and the print0 call. The function returns True on every path.
    ''' </summary>
    Public Function PrnXA431(ByRef formx As Form, ByRef tbx As DataTable, ByRef tby As DataTable, _
    ByRef tbz As DataTable, ByRef cnPrint As String, ByRef prPrintStr As String, Optional ByVal strA02 As String = "") As Boolean
        Dim i As Integer = 0
        Dim j As Integer = 0
        '判斷總筆數
        Dim tot_Count As Integer = 0
        Dim iKey As Integer = 0
        ' dbKey sums service amounts (CodeM) and db小計 sums product amounts (ItemM) for the current
        ' page; both are reset after each mid-slip page.
        Dim dbKey As Double = 0.0
        Dim db小計 As Double = 0.0
        Dim db數量 As Double = 0.0
        ' Tot2 adds both service and product amounts and, like db數量, is never reset, so it keeps a
        ' running total across pages.
        Dim Tot1 As Double = 0.0  '明細合計數
        Dim Tot2 As Double = 0.0  '明細合計數(小計)
        Dim strItemPRC As String = "" '可能會顯示的客戶儲值
        Dim strItemTitle1 As String = ""

        Call print0(tby, tbz, False)
        ' PuC44 is the number of rows per page, and zero falls back to 7. With 7 rows per page and
        ' 10 detail rows, a page is flushed after row 7 and the last page holds 3 rows.
        If PuC44 = 0 Then
            tot_Count = 7
        Else
            tot_Count = PuC44
        End If

        ' The page number is passed to PrnXA4End and goes up by one after each flushed page.
        i = 1 '頁數

        cnPrint = "" '清空
        Dim n As Short = 0
        Dim strPRC As String = ""           ''列印總金額

        Dim dcB18_PRC As Double = fun_get_custMoney(tbx.Rows(0).Item("Cid"), "A") '取得顧客儲值金額
        ''取得顧客現在儲值金額 
        If tbx.Rows(0).Item("Cid").ToString.Trim <> "" Then
            strPRC = fw(" 儲值餘額：") + FormatRound(dcB18_PRC, prn_hdot)
        End If

        ' Even with no rows at all, one page is printed. j becomes 1 after the headings, so the
        ' padding is tot_Count - 1 lines, and PrnXA4End then runs with zero totals. The same
        ' heading block is repeated inside the loop, so both copies must be kept in step.
        If tby.Rows.Count = 0 And tbz.Rows.Count = 0 Then
            cnPrint = cnPrint + LineS(2)
            '1-2-8 輸出抬頭 
            Call PrnXA4Head(formx, tbx, cnPrint, strPRC)
            ' '-------------------------------------------------明細開始(以下為欄位)------------------------------------------------------

            Call PrnXA4Head2(formx, tbx, cnPrint, j) '第一行上面

            cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-")
            cnPrint = cnPrint + LineS(1)

            ' Service half: name 22, person 6, price 8, subtotal 10. Two spaces then separate it
            ' from the product half: name 29, quantity 6, price 8, amount 10. The person heading
            ' is printed only when PuC172 is "A".
            cnPrint = cnPrint + PrnStr(22 + A431_font_ser, fw("服務項目名稱")) + Space(1)

            cnPrint = cnPrint + PrnStr(6 + A431_font_num1, IIf(PuC172 = "A", fw("人員"), ""), True) + Space(1)
            cnPrint = cnPrint + PrnStr(8 + A431_font_num2, fw("單價"), True) + Space(1)
            cnPrint = cnPrint + PrnStr(10 + A431_font_all, fw("小計"), True) + Space(2)

            cnPrint = cnPrint + PrnStr(29 + A431_font_item, fw("商品名稱")) + Space(1)
            cnPrint = cnPrint + PrnStr(6 + A431_font_num1, fw("數量"), True) + Space(1)
            cnPrint = cnPrint + PrnStr(8 + A431_font_num2, fw("單價"), True) + Space(1)
            cnPrint = cnPrint + PrnStr(10 + A431_font_all, fw("金額"), True)


            cnPrint = cnPrint + LineS(1)
            cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-")
            cnPrint = cnPrint + LineS(1)

            j = j + 1 '筆數加一

            cnPrint = cnPrint + LineS(tot_Count - j)

            '小計
            cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-") + LineS(1)
            Call PrnXA4End(dbKey, db小計, strItemPRC, Tot2, i, db數量, formx, tbx, cnPrint, True)
        End If
        '----------------------------------------------------------------------------------------------------------
        Dim Pucount As Integer = 0

        Dim key_int As Integer  '項目與項目名稱的連結 

        For n = 0 To tby.Rows.Count - 1

            ' j is 0 on the first row and after every flush, so the header and column headings
            ' repeat at the top of each page.
            If j = 0 Then
                cnPrint = cnPrint + LineS(2)
                '1-2-8 輸出抬頭 
                Call PrnXA4Head(formx, tbx, cnPrint, strPRC)
                ' '-------------------------------------------------明細開始(以下為欄位)------------------------------------------------------

                Call PrnXA4Head2(formx, tbx, cnPrint, j) '第一行上面

                cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-")
                cnPrint = cnPrint + LineS(1)

                cnPrint = cnPrint + PrnStr(22 + A431_font_ser, fw("服務項目名稱")) + Space(1)

                cnPrint = cnPrint + PrnStr(6 + A431_font_num1, IIf(PuC172 = "A", fw("人員"), ""), True) + Space(1)
                cnPrint = cnPrint + PrnStr(8 + A431_font_num2, fw("單價"), True) + Space(1)
                cnPrint = cnPrint + PrnStr(10 + A431_font_all, fw("小計"), True) + Space(2)

                cnPrint = cnPrint + PrnStr(29 + A431_font_item, fw("商品名稱")) + Space(1)
                cnPrint = cnPrint + PrnStr(6 + A431_font_num1, fw("數量"), True) + Space(1)
                cnPrint = cnPrint + PrnStr(8 + A431_font_num2, fw("單價"), True) + Space(1)
                cnPrint = cnPrint + PrnStr(10 + A431_font_all, fw("金額"), True)


                cnPrint = cnPrint + LineS(1)
                cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-")
                cnPrint = cnPrint + LineS(1)

            End If
            '---------------------------------------------------------------
            Dim PUC43_S1 As String = ""
            ' A row with a blank CodeName gets blank fields of the same widths, so its product
            ' half still lines up under the product headings.
            If Trim(tby.Rows(n).Item("CodeName")) <> "" Then
                ' A quantity above 1 adds a suffix to the service name. For example, 數量 3 gives
                ' "《X 3》", formatted through FormatRound with prn_hdot.
                If tby.Rows(n).Item("數量") > 1 Then
                    PUC43_S1 = "《X " + FormatRound(tby.Rows(n).Item("數量").ToString, prn_hdot) + "》"
                Else
                    PUC43_S1 = ""
                End If
                cnPrint = cnPrint + PrnStr(22 + A431_font_ser, Trim(tby.Rows(n).Item("CodeName")) + PUC43_S1) + Space(1)

                ' The service-fee item code always leaves the person column blank, whatever PuC172
                ' says.
                If tby.Rows(n).Item("Code").ToString.Trim = PuPOS服務費項目 Then
                    '該項目為服務費 不顯示人員
                    cnPrint = cnPrint + PrnStr(6 + A431_font_num1, "", True) + Space(1)
                Else
                    cnPrint = cnPrint + PrnStr(6 + A431_font_num1, _
                    Trim(IIf(PuC172 = "A", tby.Rows(n).Item("CodeV"), "")), True) + Space(1)
                End If


                cnPrint = cnPrint + PrnStr(8 + A431_font_num2, FormatRound(tby.Rows(n).Item("售價"), prn_hdot), True) + Space(1)
                cnPrint = cnPrint + PrnStr(10 + A431_font_all, FormatRound(tby.Rows(n).Item("CodeM"), prn_hdot), True) + Space(2)


                dbKey = dbKey + tby.Rows(n).Item("CodeM")

                Tot2 = Tot2 + tby.Rows(n).Item("CodeM")

            Else
                cnPrint = cnPrint + PrnStr(22 + A431_font_ser, "") + Space(1)
                cnPrint = cnPrint + PrnStr(6 + A431_font_num1, "", True) + Space(1)
                cnPrint = cnPrint + PrnStr(8 + A431_font_num2, "", True) + Space(1)
                cnPrint = cnPrint + PrnStr(10 + A431_font_all, "", True) + Space(2)
            End If
            '---------------------------------------------------------------
            If Trim(tby.Rows(n).Item("ItemName")) <> "" Then
                key_int = key_int + 1
                cnPrint = cnPrint + PrnStr(29 + A431_font_item, PUC43_F(key_int, tby, n, tby.Rows(n).Item("ItemName"), "", False)) + Space(1)
                cnPrint = cnPrint + PrnStr(6 + A431_font_num1, FormatRound(tby.Rows(n).Item("Item數量"), prn_hdot), True) + Space(1)
                cnPrint = cnPrint + PrnStr(8 + A431_font_num2, FormatRound(tby.Rows(n).Item("Item售價"), prn_hdot), True) + Space(1)
                cnPrint = cnPrint + PrnStr(10 + A431_font_all, FormatRound(tby.Rows(n).Item("ItemM"), prn_hdot), True)

                cnPrint = cnPrint + LineS(1)
                '---------------------------------------------------

                db小計 = db小計 + tby.Rows(n).Item("ItemM")
                Tot2 = Tot2 + tby.Rows(n).Item("ItemM")
                db數量 = db數量 + tby.Rows(n).Item("Item數量")
            Else
                '----------------------------------------------------
                cnPrint = cnPrint + LineS(1)
                '-----------------------------------------------------------
            End If

            '-----------------
            j = j + 1


            ' The last-row check comes before the page-full check. A last row that also fills the
            ' page therefore closes the slip with LineS(0) and final totals, and no print call is
            ' made here.
            If n = tby.Rows.Count - 1 Then

                ' Padding with tot_Count - j blank lines puts the closing separator at the same
                ' height on every page; 3 rows on a 7-row page gives 4 blank lines.
                cnPrint = cnPrint + LineS(tot_Count - j)

                '小計
                cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-") + LineS(1)

                If PrnXA4End(dbKey, db小計, strItemPRC, Tot2, i, db數量, formx, tbx, cnPrint, True) Then
                End If

            ElseIf tot_Count = j Then

                ' A mid-slip page gets its separator and then LineS(0), because j equals tot_Count
                ' at this point. PrnXA4End is called with False here rather than True.
                cnPrint = cnPrint + SpaceFlag(107, A4_font_tit, "-") + LineS(1)

                cnPrint = cnPrint + LineS(tot_Count - j)

                PrnXA4End(dbKey, db小計, strItemPRC, Tot2, i, db數量, formx, tbx, cnPrint, False)
                ' Only the per-page sums are cleared; Tot2 and db數量 carry over into the next page.
                dbKey = 0.0
                db小計 = 0.0
                ' The finished page is copied to prPrintStr before cnPrint is cleared, and only
                ' then is the print call made.
                prPrintStr = cnPrint
                cnPrint = ""
                ' The form is matched by its Name and cast to its concrete type to reach
                ' PrintDocument1. For any other name, the page is still moved to prPrintStr and
                ' cleared, but nothing is printed.
                If formx.Name = "frmDailySale" Then
                    Dim formD As frmDailySale = CType(formx, frmDailySale)

                    '20200225
                    Call PrintDocument_print(formD.PrintDocument1, False)

                ElseIf formx.Name = "frmDailySalePOSEZ" Then
                    Dim formD As frmDailySalePOSEZ = CType(formx, frmDailySalePOSEZ)
                    '20180808--------------------
                    Call PrintDocument_print(formD.PrintDocument1, False)
                ElseIf formx.Name = "frmCustOrder" Then
                    Dim formD As frmCustOrder = CType(formx, frmCustOrder)
                    Call PrintDocument_print(formD.PrintDocument1, False)
                ElseIf formx.Name = "frmCustOrderIn2" Then
                    Dim formD As frmCustOrderIn2 = CType(formx, frmCustOrderIn2)
                    Call PrintDocument_print(formD.PrintDocument1, False)
                ElseIf formx.Name = "frmReturnSale" Then
                    Dim formD As frmReturnSale = CType(formx, frmReturnSale)
                    Call PrintDocument_print(formD.PrintDocument1, False)
                End If
                '------------------------------------
                i = i + 1
                ' Resetting j makes the next row start a new page with its own header.
                j = 0 '重新開始

            End If


        Next

        ''----------------------------------------------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Appends the first header line (label, A01 number, date, optional shipping day and logistics
    ''' text) to cnPrint, then the customer block on a new line, and returns True.
    ''' </summary>
    Private Function PrnXA4Head(ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByRef strA As String) As Boolean
        Dim strB01 As String = ""
        Dim strPath2 As String = Apppath + "\Image\" + PuIMGLOG_001
        Dim tmpData As String = ""

        Dim checkorder As String = ""

        If My.Computer.FileSystem.FileExists(strPath2) Then
            ''有檔案
        Else
            ''沒有檔案
        End If
        '依據不同的程式開啟  改變抬頭 
        If formx.Name = "frmDailySale" Or formx.Name = "frmDailySalePOSEZ" Then
            ' The label depends on the calling form: the two daily-sale forms get a receipt
            ' number, the return form a return number, and every other form an order number.
            checkorder = fw("單號：")
        ElseIf formx.Name = "frmReturnSale" Then
            checkorder = fw("退貨編號：")
        Else
            checkorder = fw("訂單編號：")
        End If


        '1.組單號
        strB01 = strB01 & (checkorder + tbx.Rows(0).Item("A01"))
        '2.組日期
        If (tbx.Rows(0).Item("來源") & "") = "1" Then
            strB01 = strB01 & (fw(" 日期：") + tbx.Rows(0).Item("C01") + " " + tbx.Rows(0).Item("C02"))
        Else
            Dim dropp As String = ""
            If tbx.Rows(0).Item("OutDay").ToString.Trim = "" Then
                dropp = ""
            Else
                dropp = fw(" 出貨：") + tbx.Rows(0).Item("OutDay")
            End If
            strB01 = strB01 & (fw(" 日期：") & tbx.Rows(0).Item("C01") & " " & tbx.Rows(0).Item("C02") & dropp)
        End If
        If formx.Name = "frmCustOrderIn2" Or formx.Name = "frmCustOrder" Then
            Dim tmpOrder As String = ""
            '目前直接寫入物流單號
            If PuC26 = "A" And PuC108 = "A" And PuC159 = "A" Then
                Dim strsqL As String
                Dim strX As String
                strsqL = "Select rtrim(a.C01)+' '+rtrim(b.C01) from TBA103 a "
                strsqL = strsqL & " inner join TBA104 b on a.A01=b.A01"
                strsqL = strsqL & " where a.A01={0} and b.A02={1}"
                strsqL = String.Format(strsqL, SqlInsert(tbx.Rows(0).Item("C59") & ""), SqlInsert(tbx.Rows(0).Item("C62") & ""))
                strX = Fun_GetData(AdoConn1, strsqL, False)
                If strX <> "" Then
                    If tmpData = "" Then
                        tmpData = tmpData & fw("物流:") & strX
                    Else
                        tmpData = tmpData & " " & fw("物流:") & strX
                    End If
                End If

                ' C60 is appended in parentheses even when the lookup returned nothing, as long as
                ' the three switches are on.
                If tbx.Rows(0).Item("C60") & "" <> "" Then
                    tmpData = tmpData & (" (" & tbx.Rows(0).Item("C60") & ")")
                End If

            End If


            strB01 = strB01 & " " & tmpData

        End If


        ' The whole first line is laid out by PrnStr at width 107 plus A4_font_tit.
        cnPrint = cnPrint & (PrnStr(107 + A4_font_tit, strB01))


        If formx.Name = "frmCustOrderIn2" Or formx.Name = "frmCustOrder" Then
            ' When C37 is not blank, the customer name comes from C37 and the contact from C40 and
            ' C41. C38 appears in brackets only when it is not empty, and PuC158 "A" adds the
            ' orderer C49 in parentheses.
            If tbx.Rows(0).Item("C37").ToString.Trim <> "" Then '通訊錄有客戶
                cnPrint = cnPrint + LineS(1)
                Dim cust_str As String = ""
                If PuC158 = "A" Then
                    cust_str = "(" + tbx.Rows(0).Item("C49").ToString.Trim + fw("訂購)")
                End If
                cnPrint = cnPrint + fw("顧客：") + PrnStr(101 + A4_font_tit, _
                                tbx.Rows(0).Item("C37") + Space(2) & _
                                IIf(tbx.Rows(0).Item("C38").ToString = "", "", _
                                    fw("收件地：[") + tbx.Rows(0).Item("C38").ToString.Trim + "]") & _
                                tbx.Rows(0).Item("C39").ToString.Trim & cust_str + "  " & fw("通訊：") + _
                                 PrnStr(26, tbx.Rows(0).Item("C40") + Space(1) + tbx.Rows(0).Item("C41")), False) + LineS(1)

            ElseIf tbx.Rows(0).Item("C37").ToString.Trim = "" Then '通訊錄無客戶 採用訂單資料
                cnPrint = cnPrint + LineS(1)
                cnPrint = cnPrint + fw("顧客：") + _
                             PrnStr(101 + A4_font_tit, _
                                 ((tbx.Rows(0).Item("C49")) + Space(2) + _
                                  IIf(tbx.Rows(0).Item("C38").ToString = "", "", _
                                   fw("收件地：[") + tbx.Rows(0).Item("C38").ToString + "]")) + _
                                  tbx.Rows(0).Item("C39").ToString + _
                                   "  " + fw("通訊：") + _
                             PrnStr(26, tbx.Rows(0).Item("C50") + Space(1) + tbx.Rows(0).Item("C51")), False) + LineS(1)
            Else
                cnPrint = cnPrint + LineS(1)
                cnPrint = cnPrint + fw("顧客：") + _
                             PrnStr(101 + A4_font_tit, _
                                 tbx.Rows(0).Item("VName") + Space(2) + _
                                  tbx.Rows(0).Item("Vdata") + _
                                   "  " + fw("通訊：") + PrnStr(26, tbx.Rows(0).Item("Vdata2")), False) + LineS(1)
            End If

        Else
            cnPrint = cnPrint + LineS(1)

            Dim tmpData1 As String = "" '廠商名稱 資料 
            Dim tmpData2 As String = ""   '通訊 Vdata2
            Dim tmpData3 As String = "" '一起

            ' For non-order forms, name and data print only if either one is non-blank, and the
            ' contact prints only if Vdata2 is non-blank; the two parts are joined by two spaces.
            If tbx.Rows(0).Item("VName").ToString.Trim <> "" Or
                    tbx.Rows(0).Item("Vdata").ToString.Trim <> "" Then
                tmpData1 = fw("顧客：") + PrnStr(69 + A4_font_tit, _
                 tbx.Rows(0).Item("VName") + Space(2) + _
                  tbx.Rows(0).Item("Vdata"))
            End If


            If tbx.Rows(0).Item("Vdata2").ToString.Trim <> "" Then
                tmpData2 = fw("通訊：") + PrnStr(26, tbx.Rows(0).Item("Vdata2"))
            End If



            tmpData3 = tmpData1 + "  " + tmpData2


            If tmpData3.Trim <> "" Then
                cnPrint = cnPrint + tmpData3
            End If
            '<<<20200212-修正收據PRN>>>
            If formx.Name = "frmDailySalePOSEZ" AndAlso PuC758 = "A" Then
                cnPrint = cnPrint + "　" + fw("人數：") + PrnStr(10, CInt(tbx.Rows(0).Item("C48")))
            End If

            ' The closing line break is added only when customer text was written.
            If tmpData3.Trim <> "" Then
                cnPrint = cnPrint + LineS(1)
            End If
        End If

        Return True

    End Function

End Module
