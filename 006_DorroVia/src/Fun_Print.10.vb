' Builds invoice printouts as fixed-width 36-column text and paginates item rows into pages.
' PrnInvoice_New drives the flow and accumulates each page's text in cnPrint. Each page gets a
' PrnInvoiceHead header, body rows from tby and then tbz, an optional PrnInvoice_PS remark block,
' padding up to InvLayout body lines, and a PrnInvoiceEnd call. Pages that fill before the last
' row are copied to prPrintStr and, when bylePrn is set, printed at once through the calling
' form's PrintDocument1. The final page's text is left in cnPrint after its PrnInvoiceEnd call.
Imports System.Drawing.Printing

Partial Module Fun_Print

    ''' <summary>
    ''' Paper name to select on the invoice printer before each mid-run page print; when empty, the
    ''' printer's paper size is left unchanged.
    ''' </summary>
    Public INV3_paper As String


    ''' <summary>
    ''' Returns the page count: intPage starts at 1 and grows only after a mid-run page break. With
    ''' both detail tables empty, the result is 1.
    ''' </summary>
    Public Function PrnInvoice_New(ByRef formx As Form, ByRef tbx As DataTable, ByRef tby As DataTable _
                                 , ByRef tbz As DataTable, ByRef cnPrint As String, ByRef prPrintStr As String _
                                 , Optional ByVal bolPos As Boolean = False, Optional ByVal bylePrn As Boolean = True) As Integer
        Dim i As Short
        ' n counts body lines used on the current page and goes back to 0 after each page break.
        ' pType holds the lines the current row adds.
        Dim n, pType As Integer
        Dim p, p1, p2, p4 As Double
        Dim p5 As Double = 0
        Dim intPage As Integer = 1
        Dim tmpChinaN, tmpChinaM1, tmpChinaM, tmpChinaK As String

        ' Number of body lines a page may hold before padding and the footer.
        Dim InvLayout As Integer

        n = 0
        cnPrint = ""
        ' A POS invoice with a positive 實付 value gets 9 body lines instead of 11.
        If bolPos = True Then
            If Fun_App.CDBL_X(tbx.Rows(0).Item("實付")) > 0 Then
                InvLayout = 9
            Else
                InvLayout = 11
            End If
        Else
            InvLayout = 11
        End If

        ' With no detail rows, neither loop runs, so a single page is built here from header,
        ' remark, padding and footer.
        If tbz.Rows.Count = 0 And tby.Rows.Count = 0 Then
            Call PrnInvoiceHead(tbx, cnPrint, intPage)

            Call PrnInvoice_PS(tbx, cnPrint, n)
            cnPrint = cnPrint & LineS(InvLayout - n)

            Call PrnInvoiceEnd(formx, tbx, cnPrint, intPage, bolPos, True, 0)
        End If

        For i = 0 To tby.Rows.Count - 1
            If n = 0 Then
                Call PrnInvoiceHead(tbx, cnPrint, intPage)
            End If
            ' A separator is drawn at the top of each page and before the first row of this table.
            If (n = 0) Or (i = 0) Then
                ' When even the separator would reach the limit, the page is padded out and n is
                ' pinned to InvLayout. The row content branch below is then skipped, and the page
                ' break runs for this row.
                If n + 1 >= InvLayout Then
                    cnPrint = cnPrint & LineS(InvLayout - n - 1)
                    n = InvLayout
                Else
                    cnPrint = cnPrint & PrnStr(36, ReStr("-", 36), False)
                    cnPrint = cnPrint & LineS(1)
                    n = n + 1
                End If
            End If

            pType = 0
            ' Rows with a blank name, or rows reached after the page is full, produce one empty
            ' line instead of item text.
            If Fun_App10.Trim(tby.Rows(i).Item("項目名稱")) <> "" And n < InvLayout Then
                p = 0
                ' Unit price is amount divided by quantity. A zero quantity leaves it at 0 rather
                ' than dividing by zero.
                If Fun_App.CDBL_X(tby.Rows(i).Item("數量")) <> 0 Then
                    p = Fun_App.CDBL_X(tby.Rows(i).Item("金額")) / Fun_App.CDBL_X(tby.Rows(i).Item("數量"))
                End If
                ' Long names under setting PuC800 = "B" are word-wrapped across the full 36
                ' columns. The numbers then go on their own line: 24 + 5 + 7 = 36 columns.
                If Fun_Days.CLEN(Fun_App10.Trim(tby.Rows(i).Item("項目名稱"))) > 17 And PuC800 = "B" Then
                    Dim nt1 As Integer = 0
                    cnPrint = cnPrint & Fun_App10.fun_FlagNewline_byWORD(Fun_App10.Trim(tby.Rows(i).Item("項目名稱")), nt1, 36)
                    cnPrint = cnPrint & LineS(1)
                    cnPrint = cnPrint & PrnStr(24, FormatRound(p, True, False), True)
                    ' An amount of 7 or more characters fills its whole 7-column field, so the
                    ' quantity field's alignment flag is flipped.
                    If FormatRound(tby.Rows(i).Item("金額"), True, False).ToString.Length >= 7 Then
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tby.Rows(i).Item("數量"), True, False), False)
                    Else
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tby.Rows(i).Item("數量"), True, False), True)
                    End If

                    cnPrint = cnPrint & PrnStr(7, FormatRound(tby.Rows(i).Item("金額"), True, False), True)
                    cnPrint = cnPrint & LineS(1)

                    ' Counts nt1 - 1 + 2 = nt1 + 1 lines, so with nt1 = 2 from the wrap call, this
                    ' row uses 3 body lines.
                    pType = pType + (nt1 - 1 + 2)
                Else
                    ' Short-name layout fits one line: name 17 + price 7 + quantity 5 + amount 7 =
                    ' 36 columns.
                    cnPrint = cnPrint & PrnStr(17, Fun_App10.Trim(tby.Rows(i).Item("項目名稱")), False)
                    cnPrint = cnPrint & PrnStr(7, FormatRound(p, True, False), True)
                    If FormatRound(tby.Rows(i).Item("金額"), True, False).ToString.Length >= 7 Then
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tby.Rows(i).Item("數量"), True, False), False)
                    Else
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tby.Rows(i).Item("數量"), True, False), True)
                    End If


                    cnPrint = cnPrint & PrnStr(7, FormatRound(tby.Rows(i).Item("金額"), True, False), True)
                    cnPrint = cnPrint & LineS(1)
                    pType = pType + 1
                End If
                ' p2 sums this table's amounts for the current page, since it is reset at each
                ' page break. p4 keeps summing across pages.
                p2 = p2 + tby.Rows(i).Item("金額")
                p4 = p4 + tby.Rows(i).Item("金額")
            Else
                cnPrint = cnPrint & LineS(1)
                pType = pType + 1
            End If
            ' n only grows while below the limit, so once a page is full, further rows do not push
            ' the count past InvLayout here.
            If n < InvLayout Then
                n = n + pType
            End If
            ' The last tby row closes the invoice only when there are no tbz rows. Otherwise tbz
            ' continues on the same page.
            If i = tby.Rows.Count - 1 And tbz.Rows.Count = 0 Then
                Call PrnInvoice_PS(tbx, cnPrint, n)
                cnPrint = cnPrint & LineS(InvLayout - n)
                If True = PrnInvoiceEnd(formx, tbx, cnPrint, intPage, bolPos, True, InvLayout - n) Then
                End If
            Else
                ' A full page is padded, ended with the final flag False, handed out through
                ' prPrintStr, and cleared before the next row starts a new page.
                If InvLayout <= n Then
                    cnPrint = cnPrint & LineS(InvLayout - n)
                    PrnInvoiceEnd(formx, tbx, cnPrint, intPage, bolPos, False, InvLayout - n)

                    p2 = 0 : p1 = 0
                    prPrintStr = cnPrint
                    cnPrint = ""
                    ' The three form branches differ only in the cast. Each sets printer PuC73,
                    ' applies the matching paper size if found, and prints.
                    If bylePrn Then
                        If formx.Name = "frmDSInvoice" Then
                            DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            ' If several paper sizes share the name, the last match wins. If none
                            ' match, the defaults stay.
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoice).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If

                            DirectCast(formx, frmDSInvoice).PrintDocument1.Print()
                        ElseIf formx.Name = "frmDSInvoiceSaveM" Then
                            DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If
                            DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.Print()
                        ElseIf formx.Name = "frmDSInvoiceBatch" Then
                            DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If
                            DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.Print()
                        End If
                    End If
                    ' Page number and line count are advanced here, so the next row triggers a
                    ' fresh header.
                    intPage = intPage + 1
                    n = 0
                End If
            End If
        Next


        ' Same pagination as the tby loop, continuing with the current n and intPage.
        For i = 0 To tbz.Rows.Count - 1
            If n = 0 Then
                Call PrnInvoiceHead(tbx, cnPrint, intPage)
            End If
            ' For i = 0 on a page already holding tby rows, this inserts the separator between the
            ' two blocks.
            If (n = 0) Or (i = 0) Then
                If n + 1 >= InvLayout Then
                    cnPrint = cnPrint & LineS(InvLayout - n - 1)
                    n = InvLayout
                Else
                    cnPrint = cnPrint & PrnStr(36, ReStr("-", 36), False)
                    cnPrint = cnPrint & LineS(1)
                    n = n + 1
                End If
            End If

            pType = 0
            If Fun_App10.Trim(tbz.Rows(i).Item("項目名稱")) <> "" And n < InvLayout Then
                p = 0
                If Fun_App.CDBL_X(tbz.Rows(i).Item("數量")) <> 0 Then
                    p = Fun_App.CDBL_X(tbz.Rows(i).Item("金額")) / Fun_App.CDBL_X(tbz.Rows(i).Item("數量"))
                End If

                tmpChinaN = ""
                ' Under setting PuC771 = "A", rows whose free column is Y get a prefix tag ahead
                ' of the name.
                If PuC771 = "A" Then
                    If Fun_App10.Trim(tbz.Rows(i).Item("free") & "") = "Y" Then '免稅
                        tmpChinaN = "(免稅)"
                    Else
                        tmpChinaN = ""
                    End If
                End If

                ' The prefix tag counts toward the 17-character limit, so a tagged name may wrap
                ' where the bare name would not.
                If Fun_Days.CLEN(Fun_App10.Trim(tmpChinaN & tbz.Rows(i).Item("項目名稱"))) > 17 And PuC800 = "B" Then
                    Dim nt1 As Integer = 0
                    cnPrint = cnPrint & Fun_App10.fun_FlagNewline_byWORD(Fun_App10.Trim(tmpChinaN & tbz.Rows(i).Item("項目名稱")), nt1, 36)
                    cnPrint = cnPrint & LineS(1)
                    cnPrint = cnPrint & PrnStr(24, FormatRound(p, True, False), True)
                    If FormatRound(tbz.Rows(i).Item("金額"), True, False).ToString.Length >= 7 Then
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tbz.Rows(i).Item("數量"), True, False), False)
                    Else
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tbz.Rows(i).Item("數量"), True, False), True)
                    End If
                    cnPrint = cnPrint & PrnStr(7, FormatRound(tbz.Rows(i).Item("金額"), True, False), True)
                    cnPrint = cnPrint & LineS(1)

                    pType = pType + (nt1 - 1 + 2)
                Else
                    cnPrint = cnPrint & PrnStr(17, Fun_App10.Trim(tmpChinaN & tbz.Rows(i).Item("項目名稱")), False)
                    cnPrint = cnPrint & PrnStr(7, FormatRound(p, True, False), True)
                    If FormatRound(tbz.Rows(i).Item("金額"), True, False).ToString.Length >= 7 Then
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tbz.Rows(i).Item("數量"), True, False), False)
                    Else
                        cnPrint = cnPrint & PrnStr(5, "*" & FormatRound(tbz.Rows(i).Item("數量"), True, False), True)
                    End If
                    cnPrint = cnPrint & PrnStr(7, FormatRound(tbz.Rows(i).Item("金額"), True, False), True)
                    cnPrint = cnPrint & LineS(1)
                    pType = pType + 1
                End If

                p1 = p1 + tbz.Rows(i).Item("金額")
                p4 = p4 + tbz.Rows(i).Item("金額")
                ' p1 and p5 total this table's amounts and quantities. Only p1 and p2 are reset at
                ' page breaks.
                p5 = p5 + tbz.Rows(i).Item("數量")
            Else
                cnPrint = cnPrint & LineS(1)
                pType = pType + 1
            End If
            If n < InvLayout Then
                n = n + pType
            End If
            ' The last tbz row always closes the invoice with remark, padding and the final
            ' footer.
            If i = tbz.Rows.Count - 1 Then
                Call PrnInvoice_PS(tbx, cnPrint, n)
                ' Padding is added only while lines remain, so a page already at or past the limit
                ' gets none.
                If (InvLayout - n) > 0 Then
                    cnPrint = cnPrint & LineS(InvLayout - n)
                End If

                If True = PrnInvoiceEnd(formx, tbx, cnPrint, intPage, bolPos, True, InvLayout - n) Then
                End If
            Else
                If InvLayout <= n Then
                    cnPrint = cnPrint & LineS(InvLayout - n)
                    PrnInvoiceEnd(formx, tbx, cnPrint, intPage, bolPos, False, InvLayout - n)

                    p2 = 0 : p1 = 0
                    prPrintStr = cnPrint
                    cnPrint = ""
                    If bylePrn Then
                        If formx.Name = "frmDSInvoice" Then
                            DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoice).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoice).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If
                            DirectCast(formx, frmDSInvoice).PrintDocument1.Print()
                        ElseIf formx.Name = "frmDSInvoiceSaveM" Then
                            DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If
                            DirectCast(formx, frmDSInvoiceSaveM).PrintDocument1.Print()
                        ElseIf formx.Name = "frmDSInvoiceBatch" Then
                            DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.PrinterName = Fun_Days.PuC73
                            If INV3_paper <> "" Then
                                For Each paperItem As PaperSize In DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.PaperSizes
                                    If paperItem.PaperName = INV3_paper Then
                                        DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = paperItem
                                        DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.DefaultPageSettings.PaperSize = paperItem
                                    End If
                                Next
                            End If
                            DirectCast(formx, frmDSInvoiceBatch).PrintDocument1.Print()
                        End If
                    End If
                    intPage = intPage + 1
                    n = 0
                End If
            End If
        Next
        ' After the last row, intPage is the number of the final page, which equals the number of
        ' pages built.
        Return intPage
    End Function


    ''' <summary>
    ''' Appends the page header to cnPrint: seller block, invoice time, buyer title, optional buyer
    ''' tax number, and order number with page number.
    ''' </summary>
    Public Function PrnInvoiceHead(ByRef tbx As DataTable, ByRef cnPrint As String, ByRef intPage As Integer) As Boolean
        ' With setting PuC109 = "B", seller name, tax number and phone come from the PuC72, PuC37
        ' and PuStorePhone settings instead of the tbx columns.
        If PuC109 = "B" Then '只印統編
            cnPrint = cnPrint & PrnStr(36, PuC72, False)
            cnPrint = cnPrint & LineS(1)
            cnPrint = cnPrint & PrnStr(36, PuC250, False)
            cnPrint = cnPrint & LineS(1)

            cnPrint = cnPrint & PrnStr(18, fw("統一編號:") & PuC37, False)
            cnPrint = cnPrint & PrnStr(18, " TEL:" & PuStorePhone, False)
        Else '全印
            cnPrint = cnPrint & PrnStr(36, tbx.Rows(0).Item("公司名稱"), False)
            cnPrint = cnPrint & LineS(1)
            cnPrint = cnPrint & PrnStr(36, PuC250, False)
            cnPrint = cnPrint & LineS(1)

            cnPrint = cnPrint & PrnStr(18, fw("統一編號:") & tbx.Rows(0).Item("公司統編"), False)
            cnPrint = cnPrint & PrnStr(18, " TEL:" & tbx.Rows(0).Item("公司電話"), False)
        End If

        cnPrint = cnPrint & LineS(1)
        ' Invoice time is indented 3 spaces in a 26-column field.
        cnPrint = cnPrint & Space(3) & PrnStr(26, tbx.Rows(0).Item("發票時間"), False)
        cnPrint = cnPrint & LineS(1)


        Dim LeftChar, intForm As String
        Dim LineWidth, CellWidth, intLeft As Integer
        intForm = ""
        LeftChar = tbx.Rows(0).Item("發票抬頭")
        LineWidth = 30
        CellWidth = 5
        intLeft = 0
        Dim tmpN As Integer = 0
        ' The buyer title is wrapped to width 30 with cell width 5, and the wrapped text comes
        ' back as intForm.
        intForm = Fun_App10.fun_FlagNewline_V(LeftChar, LineWidth, CellWidth, intLeft, tmpN)
        ' A title with no vbNewLine after its first character gets two LineS(1) calls, while a
        ' wrapped one gets one.
        If intForm.IndexOf(vbNewLine) > 0 Then
            cnPrint = cnPrint & intForm
            cnPrint = cnPrint & LineS(1)
        Else

            cnPrint = cnPrint & intForm
            cnPrint = cnPrint & LineS(1)
            cnPrint = cnPrint & LineS(1)
        End If


        ' The buyer tax number line is written only when non-blank, but the following LineS(1)
        ' always runs, so the line count stays the same.
        If tbx.Rows(0).Item("統一編號").ToString.TrimStart <> "" Then
            cnPrint = cnPrint & PrnStr(30, fw("統一編號:") & tbx.Rows(0).Item("統一編號"), False)
        End If


        cnPrint = cnPrint & LineS(1)

        ' Order number takes 30 columns and page number 6, together 36, with intPage as passed by
        ' the caller.
        cnPrint = cnPrint & PrnStr(30, fw("單號:") & tbx.Rows(0).Item("A01"), False) & PrnStr(6, fw("頁:") & intPage, True)
        cnPrint = cnPrint & LineS(1)

        Return True
    End Function

    ''' <summary>
    ''' Alternative header that skips 22 lines and then writes seller name, tax number, phone and a
    ''' fixed TEST line, each indented by 7 spaces.
    ''' </summary>
    Public Function PrnInvoiceHead2(ByRef tbx As DataTable, ByRef cnPrint As String, ByRef intPage As Integer) As Boolean
        cnPrint = cnPrint & LineS(22)
        cnPrint = cnPrint & Space(7) & PrnStr(36, tbx.Rows(0).Item("公司名稱"), False)
        cnPrint = cnPrint & LineS(1)
        cnPrint = cnPrint & Space(7) & PrnStr(36, tbx.Rows(0).Item("公司統編"), False)
        cnPrint = cnPrint & LineS(1)
        cnPrint = cnPrint & Space(7) & PrnStr(36, PuC250, False) & PrnStr(14, tbx.Rows(0).Item("公司電話"), False)
        cnPrint = cnPrint & LineS(1)
        cnPrint = cnPrint & Space(7) & PrnStr(36, "TEST", False)

        Return True
    End Function

    ''' <summary>
    ''' Appends the invoice remark, if any, and raises the caller's line counter nPoint by one per
    ''' remark line. The caller's padding then shrinks to match.
    ''' </summary>
    Private Sub PrnInvoice_PS(ByRef tbx As DataTable, ByRef cnPrint As String, ByRef nPoint As Integer)
        Dim chrX As String
        Dim intN As Integer
        Dim strX() As String

        ' The test passes for any non-empty remark. Replacing line breaks with spaces cannot make
        ' a non-empty string empty.
        If tbx.Rows(0).Item("發票備註").ToString.Replace(vbNewLine, " ") <> "" Then
            chrX = fw("備註:") & tbx.Rows(0).Item("發票備註").ToString
            intN = 0
            ' The labelled remark is word-wrapped at 36 columns and split back into single lines.
            strX = Split(Fun_App10.fun_FlagNewline_byWORD(chrX, intN, 36), vbNewLine)

            For i As Integer = 0 To UBound(strX)
                cnPrint = cnPrint & LineS(1)
                cnPrint = cnPrint & PrnStr(36, strX(i), False)
                ' For example, with nPoint = 5 and a remark wrapping into 2 pieces, nPoint becomes
                ' 7, and an 11-line layout then pads 4 lines.
                nPoint = nPoint + 1
            Next
        End If

    End Sub
End Module
