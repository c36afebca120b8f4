' Prints the closing part of an invoice and checks that the settings needed to issue one are
' present. Prn2InvoiceEnd writes its lines through Iv2_Write and ends with Iv2_newpage. The three
' check functions follow one pattern. When PuC109 is "B" they test global Pu* settings. Otherwise
' they count rows for the warehouse strWH in TBA001WH or TBA001WHM, and the first failing test
' stops the check and returns its message.
Imports System.Drawing.Printing

Partial Module Fun_Print


    ''' <summary>
    ''' Writes the invoice footer in this order: remark, cash paid and change, tax and total, page
    ''' line, then a new page. When big1 is False, only a blank line for the three known form names
    ''' and "頁: n" are written before the new page. The rest is read from row 0 of tbx, so tbx needs
    ''' at least one row. The function always returns True.
    ''' </summary>
    Private Function Prn2InvoiceEnd(ByRef sp1 As IO.Ports.SerialPort, ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByRef intPage As Integer, ByVal bolPos As Boolean, Optional big1 As Boolean = True) As Boolean
        If big1 Then

            ' CRLFs are replaced by spaces only for the emptiness test; the remark passed to the
            ' wrapper keeps its own line breaks.
            If tbx.Rows(0)("發票備註").ToString.Replace(vbCrLf, " ") <> "" Then
                Dim a1 = fw("備註:") & tbx.Rows(0)("發票備註").ToString
                Dim intJa As Integer = 0
                ' The wrapped text is split on CRLF, and each non-blank piece becomes one printed
                ' line. The 24 is the same width that PrnStr gets below.
                Dim tmp1() As String = Split(fun_FlagNewline_byWORD(a1, intJa, 24), vbCrLf)

                For I = 0 To UBound(tmp1)
                    If tmp1(I).ToString.Trim <> "" Then
                        Iv2_Write(cnPrint, tmp1(I), sp1)
                    End If
                Next
            End If

            If bolPos Then
                ' Paid and change are printed only for bolPos and only when 實付 is above zero, so
                ' an unpaid or zero-paid invoice shows neither line.
                If CDBL_X(tbx.Rows(0)("實付")) > 0 Then
                    Iv2_Write(cnPrint, PrnStr(24, fw("付現:$") & FormatRound(tbx.Rows(0)("實付").ToString.Trim, True, False), True), sp1)

                    Iv2_Write(cnPrint, PrnStr(24, fw("找零:$") & FormatRound(tbx.Rows(0)("找零").ToString.Trim, True, False), True), sp1)
                End If
            End If

        End If


        If big1 Then
            Dim sbdtx1 As String = ""

            ' The total comes from a different place for each form: frmDSInvoice and
            ' frmDSInvoiceSaveM read their lbltotal label, and frmDSInvoiceBatch reads 含稅總額 from
            ' tbx. Any other form name prints no total line.
            If formx.Name = "frmDSInvoice" Then

                If CDBL_X(CType(formx, frmDSInvoice).lblC07.Text) > 0 Then

                    ' The tax amount is shown only when lblC07 is above zero and PuC313 is "A".
                    ' Otherwise the line starts directly with the " 總計:$" part, leading space
                    ' included.
                    If PuC313 = "A" Then

                        sbdtx1 = fw("稅額:$") & FormatRound(CType(formx, frmDSInvoice).lblC07.Text, True, False)
                    End If
                    sbdtx1 = sbdtx1 & fw(" 總計:$") & FormatRound(CType(formx, frmDSInvoice).lbltotal.Text, True, False)
                Else
                    sbdtx1 = fw("總計:$") & FormatRound(CType(formx, frmDSInvoice).lbltotal.Text, True, False)
                End If
                Iv2_Write(cnPrint, PrnStr(24, sbdtx1, True), sp1)

            ElseIf formx.Name = "frmDSInvoiceSaveM" Then

                Iv2_Write(cnPrint, PrnStr(24, fw("總計:$") & FormatRound(CType(formx, frmDSInvoiceSaveM).lbltotal.Text, True, False), True), sp1)

            ElseIf formx.Name = "frmDSInvoiceBatch" Then

                Iv2_Write(cnPrint, PrnStr(24, fw("總計:$") & FormatRound(tbx.Rows(0)("含稅總額").ToString.Trim, True, False), True), sp1)

            End If

        Else


            If formx.Name = "frmDSInvoice" Then
                Iv2_Write(cnPrint, PrnStr(24, "", True), sp1)
            ElseIf formx.Name = "frmDSInvoiceSaveM" Then
                Iv2_Write(cnPrint, PrnStr(24, "", True), sp1)
            ElseIf formx.Name = "frmDSInvoiceBatch" Then
                Iv2_Write(cnPrint, PrnStr(24, "", True), sp1)
            End If


        End If

        If big1 Then
            ' For example, intPage = 3 prints "共3頁,分頁結束", while a single-page invoice prints no
            ' page line at all.
            If intPage <> 1 Then
                Iv2_Write(cnPrint, fw("共") & intPage & fw("頁,分頁結束"), sp1)
            End If
        Else

            Iv2_Write(cnPrint, fw("頁: ") & intPage & "", sp1)
        End If

        Iv2_newpage(cnPrint, sp1)


        Return True

    End Function
    ''' <summary>
    ''' Returns True and leaves errMessge empty when every check passes. Otherwise it returns False,
    ''' and errMessge holds the Err.Description text set just before Err.Raise, which the Catch
    ''' copies. le_not_ck_prn skips only the installed-printer test.
    ''' </summary>
    Public Function funCheckInfo_電子發票(strWH As String, ByRef errMessge As String, Optional le_not_ck_prn As Boolean = False) As Boolean


        errMessge = ""
        Try
            If PuC109 = "B" Then
                If PuC72 = "" Or PuStoreAddess = "" Or PuStorePhone = "" Or PuC37 = "" Then
                    Err.Description = fw("資訊不全無法開立電子發票！") & vbCrLf2 & fw("請先至【設定】輸入《發票抬頭》《統一編號》《地址》《聯絡電話》等資訊。")
                    Err.Raise(1)
                End If


                If PuC283.Trim = "" Or PuC284.Trim = "" Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《電子發票帳號》《電子發票密碼》")
                    Err.Raise(1)
                End If

                If PuC285.Trim = "" Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                    Err.Raise(1)
                End If

                Dim tf As Boolean = False
                ' Matching against the installed printer names is trimmed and case-insensitive, so
                ' " prn1" and "PRN1" count as the same printer.
                For Each strPrinter As String In PrinterSettings.InstalledPrinters
                    If Trim(PuC285).ToUpper = Trim(strPrinter).ToUpper Then
                        tf = True
                        Exit For
                    End If
                Next

                If le_not_ck_prn Then tf = True
                If Not tf Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                    Err.Raise(1)
                End If

            Else
                ' A Nothing strWH becomes "", and single quotes are doubled so the value stays
                ' inside the SQL literal.
                Dim strWHq As String = If(strWH, "").Replace("'", "''")
                ' The C01 value from TBA106 only names the warehouse inside the messages below.
                Dim strcx1 As String = Fun_GetData(AdoConn1, "select C01 from TBA106 where  A01='" & strWHq & "'", False)

                ' Any TBA001WH row for this warehouse with an empty C02, C05, C37 or C72 fails the
                ' check.
                Dim sqlData1 = "select count(*) from TBA001WH where (C02='' or C05='' or C37='' or C72='') and A01='" & strWHq & "'"
                If CDBL_X(Fun_GetData(AdoConn1, sqlData1, False)) > 0 Then
                    Err.Description = fw("資訊不全無法開立發票！") & vbCrLf2 & fw("請先至【設定】輸入 ") & strcx1 & fw(" 的《發票抬頭》《統一編號》《地址》《聯絡電話》等資訊。")
                    Err.Raise(1)
                End If

                sqlData1 = "select count(*) from TBA001WHM where (C283='' or C284='') and A01='" & strWHq & "'"
                If CDBL_X(Fun_GetData(AdoConn1, sqlData1, False)) > 0 Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & strcx1 & fw("請先至【設定】【發票機設定】輸入《電子發票帳號》《電子發票密碼》")
                    Err.Raise(1)
                End If

                sqlData1 = "select count(*) from TBA001WHM where (C285='') and A01='" & strWHq & "'"
                If CDBL_X(Fun_GetData(AdoConn1, sqlData1, False)) > 0 Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & strcx1 & fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                    Err.Raise(1)
                End If

                Dim tf As Boolean = False
                ' This branch also compares the installed printers with the global PuC285, not
                ' with a per-warehouse column.
                For Each strPrinter As String In PrinterSettings.InstalledPrinters
                    If Trim(PuC285).ToUpper = Trim(strPrinter).ToUpper Then
                        tf = True
                        Exit For
                    End If
                Next

                If le_not_ck_prn Then tf = True
                If Not tf Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                    Err.Raise(1)
                End If


            End If

        Catch ex As Exception
            errMessge = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Follows the same pattern as funCheckInfo_電子發票, but tests C393 and C394, and tests C395 only
    ''' when PuC417 or PuC418 is "B". No installed-printer test is made, so le_not_ck_prn has no
    ''' effect here.
    ''' </summary>
    Public Function funCheckInfo_電子發票_光貿(strWH As String, ByRef errMessge As String, Optional le_not_ck_prn As Boolean = False) As Boolean


        errMessge = ""
        Try
            If PuC109 = "B" Then
                If PuC393.Trim = "" Or PuC394.Trim = "" Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《統編》《App Key》")
                    Err.Raise(1)
                End If

                If PuC417 = "B" Or PuC418 = "B" Then
                    If PuC395.Trim = "" Then
                        Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《熱感出單機IP》")
                        Err.Raise(1)
                    End If
                End If

            Else

                Dim strWHq As String = If(strWH, "").Replace("'", "''")
                Dim strcx1 As String = Fun_GetData(AdoConn1, "select C01 from TBA106 where  A01='" & strWHq & "'", False)

                Dim sqlData1 As String

                sqlData1 = "select count(*) from TBA001WHM where (C393='' or C394='') and A01='" & strWHq & "'"
                If CDBL_X(Fun_GetData(AdoConn1, sqlData1, False)) > 0 Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & strcx1 & fw("請先至【設定】【發票機設定】輸入《統編》《App Key》")
                    Err.Raise(1)
                End If


                If PuC417 = "B" Or PuC418 = "B" Then
                    sqlData1 = "select count(*) from TBA001WHM where (C395='') and A01='" & strWHq & "'"
                    If CDBL_X(Fun_GetData(AdoConn1, sqlData1, False)) > 0 Then
                        Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & strcx1 & fw("請先至【設定】【發票機設定】輸入《熱感出單機IP》")
                        Err.Raise(1)
                    End If
                End If

            End If

            ' Runs after either branch. It fails unless PubMSCompQty is at least 2 or one of
            ' PubMod002, PubMod004 or PubMod009 is set.
            If Not (CDBL_X(PubMSCompQty) >= 2 Or PubMod002 Or PubMod004 Or PubMod009) Then
                Err.Description = fw("無法開立電子發票!!") & vbCrLf2 & fw("請先購買電子發票開立功能!!")
                Err.Raise(1)
            End If

        Catch ex As Exception
            errMessge = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns an empty string when the basic invoice fields are filled in, or else the error text,
    ''' joined with strNewLine instead of vbCrLf2. Account and printer settings are not checked
    ''' here.
    ''' </summary>
    Public Function funCheckInfo(strWH As String) As String

        Dim strError As String = ""
        If PuC109 = "B" Then
            If PuC72 = "" Or PuStoreAddess = "" Or PuStorePhone = "" Or PuC37 = "" Then
                strError = fw("資訊不全無法開立發票！") & strNewLine & fw("請先至【設定】輸入《發票抬頭》《統一編號》《地址》《聯絡電話》等資訊。")
                Return strError
            Else
                strError = ""
            End If

        Else
            Dim strWHq As String = If(strWH, "").Replace("'", "''")
            Dim strcx1 As String = Fun_GetData(AdoConn1, "select C01 from TBA106 where  A01='" & strWHq & "'", False)

            ' CDbl converts the count returned as text by Fun_GetData; a count of 0 gives the
            ' empty result.
            If CDbl(Fun_GetData(AdoConn1, "select count(*) from TBA001WH where (C02='' or C05='' or C37='' or C72='') and A01='" & strWHq & "'", False)) > 0 Then
                strError = fw("資訊不全無法開立發票！") & strNewLine & fw("請先至【設定】輸入 ") & strcx1 & fw(" 的《發票抬頭》《統一編號》《地址》《聯絡電話》等資訊。")
                Return strError
            Else
                strError = ""
            End If

        End If

        Return strError
    End Function

End Module
