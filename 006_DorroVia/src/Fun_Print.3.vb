' Builds an A4 sales document in an Excel workbook from a header table, a table of code or service
' lines and a table of item lines, then prints it or shows Excel. PrnExcelA4 lays the rows out
' page by page, tracking both the worksheet row and the line within the current page. It draws a
' title block through subExcelTitPrn when a page starts and a footer block through subExcelEnd
' when a page ends. Code lines are written first and item lines after them, and the rows where
' pages break are collected and applied only once every row is placed. The shared Excel object X1
' is opened, filled and released within the one call.
Imports Microsoft.Office.Interop.Excel

Partial Module Fun_Print
    ''' <summary>
    ''' The three tables are disposed in the outer Finally, so callers must not use them after this
    ''' call returns.
    ''' </summary>
    Public Sub PrnExcelA4(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByRef formx As Form)
        Dim Sight1 As String = ""
        Dim Sight2 As String = ""
        Dim Sight3 As String = ""
        Dim Sight4 As String = ""
        ' RS is the worksheet row being written and only grows; CS is the 1-based line within the
        ' current page and restarts at 1 on each new page.
        Dim RS As Integer
        Dim CS As Integer = 1
        Dim RSin As Integer
        Dim EndStr As String
        ' CodeM and ItemM are per-page subtotals reset at every page break, while TotalM and Qty
        ' keep accumulating across the whole document.
        Dim CodeM, ItemM, TotalM As Double
        Dim Qty As Double = 0
        Dim XLpage As Integer
        Dim VPage As Integer
        Dim TitRows As Integer = 0
        ' DefaultTRow is the number of lines kept free at the bottom of each page for the footer;
        ' a data line is only written while CS + 5 <= VPage.
        Dim DefaultTRow As Integer = 5

        Dim tblUnit As New DataTable
        Dim Println As String = ""
        Dim XLpageC As Integer = 0
        ' XLpageS collects the rows where pages end; it starts with one zero slot and is grown by
        ' fun_ArrToArr, and the first zero entry ends the page-break loop.
        Dim XLpageS(0) As Integer
        getUnit(tbz, tblUnit)

        ' A per-page setting below 19 is rejected before Excel is opened.
        If IsNumeric(PuC44) Then
            If Convert.ToDouble(PuC44) < 19 Then
                MsgBox_fw(fw("請至【設定】【銷售單列印】【每頁商品列印數】設定大於19"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If

        Call print0(tby, tbz, True)
        XLpage = 1
        ' VPage is the line budget of a page: 57 when the setting is 0, otherwise the setting plus
        ' 3, e.g. 20 gives 23.
        If PuC44 = 0 Then
            VPage = 57
        Else
            VPage = CInt(PuC44 + 3)

        End If
        Try

            Call Excel_FlagList(tbx, tby, tbz)
            Call FormatData()
            Call subExcelTit(Sight1, Sight2, Sight3, Sight4, tbx, formx)
            Try
                Call PubOpenExcelApplication(X1)
                Call PubOpenExcel(X1, Apppath & "\Excel\Book1.xlsx", False, "")
                ExcelCLS()
                X1.Visible = False
                RS = 1
                CS = 1
                TitRows = 0
                RSin = 6
                ' RSin is 6, so EndStr is Chr(70), "F", the last column used in border ranges.
                EndStr = Chr(64 + RSin)
                X1.Columns.Delete()
                X1.Cells.Font.Size = 10
                X1.Columns("A:A").ColumnWidth = 51
                X1.Columns("B:B").ColumnWidth = 5
                X1.Columns("C:C").ColumnWidth = 7
                X1.Columns("D:D").ColumnWidth = 8
                X1.Columns("E:E").ColumnWidth = 5
                X1.Columns("F:F").ColumnWidth = 10
                ' Text format "@" keeps the already formatted strings as written instead of
                ' letting Excel re-parse them as numbers.
                X1.Columns("A:Z").NumberFormatLocal = "@"
                X1.Cells.RowHeight = 15
                ' With no code lines and no item lines, one page is still produced with the title,
                ' padding to the page end and the final footer.
                If tbz.Rows.Count = 0 And tby.Rows.Count = 0 Then
                    Call subExcelTitPrn(RS, CS, RSin, Sight1, Sight2, Sight3, Sight4, formx, TitRows, VPage)
                    RS = VPage - CS + 1
                    Call subExcelEnd(RS, CS, RSin, CodeM, ItemM, TotalM, Qty, XLpage, tbx, formx, True)
                End If

                For i As Integer = 0 To tby.Rows.Count - 1
                    If CS = 1 Then
                        Call subExcelTitPrn(RS, CS, RSin, Sight1, Sight2, Sight3, Sight4, formx, TitRows, VPage)
                    End If
                    ' On the first line after the title block, or on the first code row, decide
                    ' whether a section subtitle fits: too few spare lines jumps RS to the page
                    ' end, exactly 5 spare lines skips one line, otherwise subtitle "S" is drawn.
                    If CS = (TitRows + 1) Or i = 0 Then
                        If CS + DefaultTRow > VPage Then
                            RS = RS + (VPage - CS)
                        ElseIf CS + DefaultTRow = VPage Then
                            RS = RS + 1
                            CS = CS + 1
                        Else
                            Call subExcelSPTit(RS, CS, EndStr, "S", formx)
                        End If
                    End If

                    ' Rows with a blank name, or rows that would run into the footer reserve, only
                    ' advance RS; with VPage 23, a row at CS 18 is written (18 + 5 = 23) but one
                    ' at CS 19 is not.
                    If Trim(tby.Rows(i)("CodeName")) <> "" And CS + DefaultTRow <= VPage Then
                        Dim _CodeNameA As String = ""
                        ' When PuC25 is "A", the discount note is passed through pub_商品折扣_Replace
                        ' and appended after the name.
                        If PuC25 = "A" Then
                            If Trim(tby.Rows(i)("折扣備註") & "") <> "" Then
                                Dim _PrdD As String = Trim(tby.Rows(i)("折扣備註") & "")
                                pub_商品折扣_Replace(_PrdD, Trim(tby.Rows(i)("CodeName")), pub_代入上次單價)
                                _CodeNameA = Trim(tby.Rows(i)("CodeName") & "") & " " & _PrdD
                            Else
                                _CodeNameA = Trim(tby.Rows(i)("CodeName") & "")
                            End If
                        Else
                            _CodeNameA = Trim(tby.Rows(i)("CodeName") & "")
                        End If
                        ' 排序 "1" marks a main priced line; any other value is a sub-line, indented
                        ' with a full-width space under the preceding main line.
                        If tby.Rows(i)("排序") = "1" Then
                            X1.Cells(RS, 1) = _CodeNameA
                            X1.Cells(RS, 2) = FormatRound(tby.Rows(i)("數量"), prn_hdot, False)
                            ' PuC58 "C" leaves price and amount blank.
                            If PuC58 = "C" Then
                                X1.Cells(RS, 3) = ""
                                X1.Cells(RS, 4) = ""
                            Else
                                X1.Cells(RS, 3) = FormatRound(tby.Rows(i)("定價"), prn_hdot, False)
                                X1.Cells(RS, 4) = FormatRound(tby.Rows(i)("CodeM"), prn_hdot, False)
                            End If
                            If PuC171 = "A" Then
                                X1.Cells(RS, 5) = ""
                            Else
                                ' A discount of 100 or 0 prints blank; Convert.ToInt32 rounds
                                ' first, so 99.6 also prints blank.
                                If Convert.ToInt32(tby.Rows(i)("折扣")) = 100 Or Convert.ToInt32(tby.Rows(i)("折扣")) = 0 Then
                                    X1.Cells(RS, 5) = ""
                                Else
                                    X1.Cells(RS, 5) = FormatRound(tby.Rows(i)("折扣"), prn_hdot, False)
                                End If
                            End If

                            ' The service-fee code never shows a value in column F.
                            If tby.Rows(i)("Code").ToString.Trim = PuPOS服務費項目 Then
                                X1.Cells(RS, 6) = ""
                            Else
                                X1.Cells(RS, 6) = IIf(PuC172 = "A", tby.Rows(i)("CodeV"), "")
                            End If
                            X1.Cells(RS, 2).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 3).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 4).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 5).HorizontalAlignment = XlHAlign.xlHAlignRight
                            Call Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9)
                            ' The line amount adds to the page subtotal CodeM and to the document
                            ' total TotalM.
                            CodeM = CodeM + tby.Rows(i)("CodeM")
                            TotalM = TotalM + tby.Rows(i)("CodeM")
                        Else
                            X1.Cells(RS, 1) = "　" & Trim(tby.Rows(i)("CodeName"))
                        End If

                        ' An A..F border closes a group on the last row or when the next row
                        ' starts a new main line, so sub-lines stay boxed with their main line.
                        If i = tby.Rows.Count - 1 Then
                            Call Excel_boder_line(X1, "A", RS, EndStr, RS, 3, 2, 9)
                            If Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9) Then
                            End If
                        Else
                            If tby.Rows(i + 1)("排序") = "1" Then
                                Call Excel_boder_line(X1, "A", RS, EndStr, RS, 3, 2, 9)
                                If tby.Rows(i)("排序") = "1" Then
                                    Call Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9)
                                End If
                            End If
                        End If
                        RS = RS + 1
                    Else
                        RS = RS + 1
                    End If
                    If CS < VPage Then
                        CS = CS + 1
                    End If
                    ' On the last code row with no items, RS is padded to the page end, e.g. VPage
                    ' 23, CS 12, TitRows 4 adds 7 rows, then the final footer is written.
                    If i = tby.Rows.Count - 1 And tbz.Rows.Count = 0 Then
                        RS = RS + (VPage - CS - TitRows)
                        Call subExcelEnd(RS, CS, RSin, CodeM, ItemM, TotalM, Qty, XLpage, tbx, formx, True)
                    Else
                        ' When the next line would reach the footer reserve, the page is closed
                        ' with a non-final footer and a new page starts.
                        If CS + DefaultTRow > VPage Then
                            RS = RS + (VPage - CS - TitRows)
                            Call subExcelEnd(RS, CS, RSin, CodeM, ItemM, TotalM, Qty, XLpage, tbx, formx, False)
                            Try
                                ' The row after the footer is recorded as a page break; failures
                                ' while growing the array are ignored.
                                XLpageC = XLpageC + 1
                                fun_ArrToArr(XLpageS, XLpageC)
                                XLpageS(XLpageC - 1) = RS
                            Catch ex As Exception

                            End Try
                            CodeM = 0
                            ItemM = 0

                            CS = 1
                            TitRows = 0
                            XLpage = XLpage + 1
                        End If
                    End If
                Next

                ' V numbers the main item lines across all pages and is passed to PUC43_F.
                Dim V As Integer = 0
                For i As Integer = 0 To tbz.Rows.Count - 1
                    If CS = 1 Then
                        Call subExcelTitPrn(RS, CS, RSin, Sight1, Sight2, Sight3, Sight4, formx, TitRows, VPage)
                    End If
                    If CS = (TitRows + 1) Or i = 0 Then
                        If CS + DefaultTRow > VPage Then
                            RS = RS + (VPage - CS)
                        ElseIf CS + DefaultTRow = VPage Then
                            RS = RS + 1
                            CS = CS + 1
                        Else
                            ' Item sections use subtitle "P" instead of "S".
                            Call subExcelSPTit(RS, CS, EndStr, "P", formx)
                        End If
                    End If
                    Dim isN3 As Boolean = False
                    Dim isNewPage As Boolean = False
                    If Trim(tbz.Rows(i)("ItemName")) <> "" And CS + DefaultTRow <= VPage Then
                        Dim _CodeNameA As String = ""
                        If PuC25 = "A" Then
                            If Trim(tbz.Rows(i)("折扣備註") & "") <> "" Then
                                Dim _PrdD As String = Trim(tbz.Rows(i)("折扣備註") & "")
                                pub_商品折扣_Replace(_PrdD, Trim(tbz.Rows(i)("ItemNameDef")), pub_代入上次單價)
                                _CodeNameA = Trim(tbz.Rows(i)("ItemName") & "") & " " & _PrdD
                            Else
                                _CodeNameA = Trim(tbz.Rows(i)("ItemName") & "")
                            End If
                        Else
                            _CodeNameA = Trim(tbz.Rows(i)("ItemName") & "")
                        End If
                        If tbz.Rows(i)("排序") = "1" Then
                            V = V + 1
                            ' In picture mode, an image is looked up as a file named Item followed
                            ' by the item code in the Image folder.
                            If PuC55 = "A" Then

                                Try
                                    Dim _PicY1 As String = ""
                                    Dim AppPathX = My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & tbz.Rows(i)("Item").ToString.Trim)
                                    If AppPathX Then
                                        ' A picture needs 5 lines beyond the footer reserve, so
                                        ' with VPage 23 it is placed only while CS <= 13.
                                        If CS + DefaultTRow <= VPage - 5 Then
                                            Dim _ItemY1 As String = tbz.Rows(i)("Item").ToString.Trim
                                            ' A failed insert is raised into the local Catch,
                                            ' which writes the line as text without a picture.
                                            If ExcelinertPic(RS, _PicY1, _ItemY1, 1, 90) Then
                                                isN3 = True
                                                X1.Cells(RS, 1) = PUC43_F(V, tbz, i, _CodeNameA, Space(38), False)
                                            Else
                                                Err.Description = _PicY1
                                                Err.Raise(1)
                                            End If
                                        Else
                                            ' Without room for the picture, the rest of the page
                                            ' is padded up to the reserve, i is stepped back so
                                            ' the same item is retried on the next page, and
                                            ' control jumps to NewPage to close this page.
                                            If CS + DefaultTRow <= VPage Then
                                                Dim _TRSP As Integer = 0
                                                Do While CS + DefaultTRow <= VPage
                                                    CS = CS + 1
                                                    RS = RS + 1
                                                    _TRSP = _TRSP + 1
                                                Loop
                                                i = i - 1
                                                isNewPage = True
                                                GoTo NewPage
                                            Else

                                                i = i - 1
                                                isNewPage = True
                                                GoTo NewPage

                                            End If
                                        End If
                                    Else
                                        isN3 = False
                                        X1.Cells(RS, 1) = PUC43_F(V, tbz, i, _CodeNameA, "", False)
                                    End If
                                Catch ex As Exception
                                    isN3 = False
                                    X1.Cells(RS, 1) = PUC43_F(V, tbz, i, _CodeNameA, "", False)
                                End Try

                            Else
                                isN3 = False
                                X1.Cells(RS, 1) = PUC43_F(V, tbz, i, _CodeNameA, "", False)
                            End If
                            Dim EZ1 As String = ""
                            If PuC102 = "A" Then '單位
                                Dim UnitTbl As New DataTable
                                ' Single quotes are doubled to keep the RowFilter string literal
                                ' valid, and the filter is cleared after copying so later reads of
                                ' tblUnit's view are unfiltered.
                                tblUnit.DefaultView.RowFilter = "商品代碼='" & Trim(tbz.Rows(i)("Item")).Replace("'", "''") & "'"
                                UnitTbl = tblUnit.DefaultView.ToTable
                                tblUnit.DefaultView.RowFilter = ""
                                If UnitTbl.Rows.Count >= 1 Then
                                    ' A unit containing a digit is wrapped in parentheses, e.g.
                                    ' "12pcs" becomes "(12pcs)", and appended after the quantity.
                                    If System.Text.RegularExpressions.Regex.Match(UnitTbl.Rows(0)("單位"), "[0-9]").Success = True Then
                                        EZ1 = "(" & Trim(UnitTbl.Rows(0)("單位")) & ")"
                                    Else
                                        EZ1 = Trim(UnitTbl.Rows(0)("單位"))
                                    End If

                                Else
                                    EZ1 = ""
                                End If
                            Else
                                EZ1 = ""
                            End If
                            X1.Cells(RS, 2) = FormatRound(tbz.Rows(i)("數量"), prn_hdot, False) & EZ1
                            X1.Cells(RS, 2).HorizontalAlignment = XlHAlign.xlHAlignRight
                            If PuC58 = "C" Then
                                X1.Cells(RS, 3) = ""
                                X1.Cells(RS, 4) = ""
                            Else
                                X1.Cells(RS, 3) = FormatRound(tbz.Rows(i)("定價"), prn_hdot, False)
                                X1.Cells(RS, 4) = FormatRound(tbz.Rows(i)("ItemM"), prn_hdot, False)

                            End If
                            If PuC171 = "A" Then
                                X1.Cells(RS, 5) = ""
                            Else
                                If Convert.ToInt32(tbz.Rows(i)("折扣")) = 100 Or Convert.ToInt32(tbz.Rows(i)("折扣")) = 0 Then
                                    X1.Cells(RS, 5) = ""
                                Else
                                    X1.Cells(RS, 5) = FormatRound(tbz.Rows(i)("折扣"), prn_hdot, False)
                                End If
                            End If
                            X1.Cells(RS, 6) = IIf(PuC172 = "A", tbz.Rows(i)("ItemV"), "")
                            X1.Cells(RS, 2).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 3).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 4).HorizontalAlignment = XlHAlign.xlHAlignRight
                            X1.Cells(RS, 5).HorizontalAlignment = XlHAlign.xlHAlignRight
                            Call Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9)
                            ' Qty sums only the quantities of main item lines.
                            ItemM = ItemM + tbz.Rows(i)("ItemM")
                            TotalM = TotalM + tbz.Rows(i)("ItemM")
                            Qty = Qty + tbz.Rows(i)("數量")
                        Else
                            ' Sub-lines with 排序 "9999" show only the name; other sub-lines append
                            ' "*" and the quantity when it is non-zero.
                            If tbz.Rows(i)("排序") = "9999" Then
                                X1.Cells(RS, 1) = "　" & Trim(tbz.Rows(i)("ItemName"))
                            Else
                                X1.Cells(RS, 1) = "　" & Trim(tbz.Rows(i)("ItemName") & IIf(tbz.Rows(i)("數量") <> 0, "*" & FormatRound(tbz.Rows(i)("數量"), False, False), ""))
                            End If

                        End If
                        If i = tbz.Rows.Count - 1 Then
                            Call Excel_boder_line(X1, "A", RS, EndStr, RS, 3, 2, 9)
                            If Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9) Then
                            End If
                        Else
                            If tbz.Rows(i + 1)("排序") = "1" Then
                                Call Excel_boder_line(X1, "A", RS, EndStr, RS, 3, 2, 9)
                                If tbz.Rows(i)("排序") = "1" Then
                                    Call Excel_boder_line(X1, "B", RS, "F", RS, 1, 2, 9)
                                End If
                            End If
                        End If

                        RS = RS + 1
                    Else
                        RS = RS + 1
                    End If
                    If CS < VPage Then
                        ' A line that received a picture takes 5 lines of space, so VPage is
                        ' reduced by 5 and the later fit checks account for it.
                        If isN3 Then
                            VPage = VPage - 5
                        End If
                        CS = CS + 1
                    End If
                    ' On the last item row, RS is padded to the page end and the final footer with
                    ' the running totals is written.
                    If i = tbz.Rows.Count - 1 Then
                        RS = RS + (VPage - CS - TitRows)
                        Call subExcelEnd(RS, CS, RSin, CodeM, ItemM, TotalM, Qty, XLpage, tbx, formx, True)
                    ElseIf CS + DefaultTRow > VPage Then
                        RS = RS + (VPage - CS - TitRows)
                        isNewPage = True
                    End If
' NewPage is reached by normal flow and by the GoTo from the picture branch, and it closes the
' page the same way as the code-line loop.
NewPage:
                    If isNewPage Then
                        Call subExcelEnd(RS, CS, RSin, CodeM, ItemM, TotalM, Qty, XLpage, tbx, formx, False)
                        Try
                            XLpageC = XLpageC + 1
                            fun_ArrToArr(XLpageS, XLpageC)
                            XLpageS(XLpageC - 1) = RS
                        Catch ex As Exception

                        End Try
                        CodeM = 0
                        ItemM = 0

                        CS = 1
                        TitRows = 0
                        XLpage = XLpage + 1
                    End If

                    ' i is -1 only when the first item was deferred by the picture branch; this is
                    ' raised as an error asking the user to change the per-page line setting, and
                    ' it ends up in the outer message box.
                    If i = -1 Then
                        Println = "目前列印模式一頁資料,超過設定每頁列印行數" & PuC44 & "行" & vbCrLf2
                        Println = Println & "請至【系統設定】【列印、硬體設備】【銷售單據列印】" & vbCrLf2
                        Println = Println & "調整每頁列印明細行數!!"
                        Err.Description = Println
                        Err.Raise(1)

                    End If

                Next

                ' Manual page breaks are set at the recorded rows, stopping at the first zero
                ' slot.
                For J As Integer = 0 To XLpageS.Length - 1
                    If XLpageS(J) = 0 Then
                        Exit For
                    End If

                    X1.ActiveSheet.Rows(XLpageS(J)).PageBreak = 1
                Next
            Catch ex As Exception

                ' The error is raised again with its description kept, so the outer Catch can
                ' report it.
                Err.Description = Err.Description

                Err.Raise(1)


            Finally
                ' Finally runs after errors too, so the workbook is still printed or shown; PuC244
                ' "A" prints to PuC14, then also to PuC70 for "B", or to PuC70 and PuC71 for "C",
                ' otherwise Excel is made visible.
                If PuC244 = "A" Then
                    X1.ActiveWorkbook.PrintOutEx(ActivePrinter:=PuC14)
                    Select Case PuC53
                        Case "B"
                            X1.ActiveWorkbook.PrintOutEx(ActivePrinter:=PuC70)

                        Case "C"
                            X1.ActiveWorkbook.PrintOutEx(ActivePrinter:=PuC70)
                            X1.ActiveWorkbook.PrintOutEx(ActivePrinter:=PuC71)


                    End Select
                Else
                    X1.Visible = True
                End If

                ' Releases this code's COM reference to the Excel application.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
            End Try

        Catch ex As Exception
            ' The message is built by ErrStr from both the exception and Err.
            MsgBox_fw(ErrStr(ex, Err, False), MsgBoxStyle.OkOnly, "")
        Finally
            ' Reached on every exit through the Try, including after errors.
            tbx.Dispose()
            tby.Dispose()
            tbz.Dispose()
            GC.Collect()
        End Try
    End Sub

End Module
