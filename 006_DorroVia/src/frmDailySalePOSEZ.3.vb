' Prints the current order's tickets and labels, issues its invoice, and cancels the order from
' this form. Sub_PrnA58_1 and Sub_PrnA78 build a location column for the print query and let
' Fun_Print.sub_PrnA58_78_SQL fill the shared tables tbx (header), tby (items) and tbz (services).
' They then run PrintDocument jobs, and each PrintPage handler passes those same tables back to
' Fun_Print. The tables must therefore stay filled until every job has run and are cleared only
' afterwards. Both label routines change the globals PuC207, PuC208, PuC79 and PuC131 for the run
' and restore them in Finally. subInvoice checks invoice settings, may ask for a carrier code, and
' then opens the invoice forms.
#Region "Imports"
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Math
Imports DorroVia.App10
Imports DorroVia.App9
Imports DorroVia.Fun_Days
Imports Printer80
Imports Aspose.Pdf
Imports MessagingToolkit.QRCode.Codec
#End Region

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

#Region "Declare Var"

    '列印項目
    '手機載具碼
#End Region


    ''' <summary>
    ''' 2022/09/21
    ''' 列印A58標籤 
    ''' </summary>
    ''' <param name="bolList"></param>
    ''' <param name="bolTemp"></param>
    ''' <param name="bolPrnAdd"></param>
    ''' <param name="opby_sin_服務分類"></param>
    ''' <param name="opby_snotin_服務分類"></param>
    Private Sub Sub_PrnA58_1(Optional bolList As Boolean = False, Optional bolTemp As Boolean = False, Optional bolPrnAdd As Boolean = False, Optional opby_le分開印 As Boolean = False, Optional opby_sin_服務分類 As String = "", Optional opby_snotin_服務分類 As String = "", Optional opby_s每筆分開 As String = "", Optional opby_s自訂印表機 As String = "", Optional opby_s服務一行字數 As String = "0")
        ' The four globals are saved first so the Finally block can restore them even when
        ' printing throws, because the Catch below swallows every error.
        Dim oldPuC207 = PuC207
        Dim oldPuC208 = PuC208
        Dim oldPuC79 = PuC79
        Dim oldPuC131 = PuC131
        Try

            ' In split mode the print mode, the per-item split flag and the printer are forced
            ' from the parameters for this run only.
            If opby_le分開印 Then
                PuC131 = "B"
                PuC208 = opby_s每筆分開
                PuC79 = opby_s自訂印表機
            End If
            Dim prn加點次 As String
            ' The add-on marker is appended to the location text, so reprints of added items carry
            ' it on every label.
            If bolPrnAdd Then
                prn加點次 = fw("【加點】")
            Else
                prn加點次 = ""
            End If
            Dim sql_位置 As String
            ' Single quotes are doubled because the location is injected as a SQL string literal.
            ' Mode "A" gives "[area] table" and the custom-number branch gives only the marker.
            ' ButtonNO.Text must have at least two characters for Substring(0, 2).
            If PuC121 = "A" Then
                sql_位置 = ",'[" & Labelarea.Text.Trim.Replace("'", "''") & "] " & LabelTBname.Text.Trim.Replace("'", "''") & prn加點次.Replace("'", "''") & "' as 位置 "
            Else
                If ButtonNO.Text.Substring(0, 2) = fw("自訂") Then
                    sql_位置 = ",'" & prn加點次.Replace("'", "''") & "' as 位置 "
                Else
                    sql_位置 = ",'" & ButtonNO.Text.Replace("'", "''") & prn加點次.Replace("'", "''") & "' as 位置 "
                End If

            End If
            ' Refills tbx, tby and tbz for order TxtA01 with the location column and the
            ' include/exclude service-category filters. The label text below reads its values from
            ' these rows.
            Call Fun_Print.sub_PrnA58_78_SQL(tbx, tby, tbz, TxtA01.Text.Trim, "A", Me, bolList, bolTemp, bolPrnAdd, sql_位置, opby_sin_服務分類, opby_snotin_服務分類)
            '不列印 tbz，才清空
            If opby_le分開印 Then tbz.Clear()

            ' When both detail tables are empty nothing is printed. In this routine the tables are
            ' then left as they are, because the clearing happens inside the Else branch.
            If tby.Rows.Count <= 0 And tbz.Rows.Count <= 0 Then
            Else
                ' PuC209 temporarily replaces PuC207 before print_size_ch() applies the paper
                ' size. It is put back after the loops and again in Finally.
                PuC207 = PuC209
                print_size_ch()


                '運費 的 項目，不列出來
                Dim query = From row In tby
                            Where row("Code").ToString.Trim() <> PuPOS服務費項目
                            Select row
                '印商品
                For Each row In query
                    '一個一個印
                    For I1 = 1 To row("數量")
                        ' The label shows the last four characters of the order number, the unit
                        ' sequence and the price; for example, order ...0123 with quantity 2 gives
                        ' "碼:0123 序:1" and then "序:2". A01 must be at least four characters long.
                        LabelPrn2_3.Text = "碼:" & tbx.Rows(0)("A01").ToString.Trim.Substring(tbx.Rows(0)("A01").ToString.Trim.Length - 4) & " 序:" & I1.ToString & " $" & FormatRound(row("定價").ToString.Trim, False, False)
                        ' Remove(0, 5) drops the first five characters of C01 before C02 and the
                        ' location are appended.
                        LabelPrn2_2.Text = tbx.Rows(0)("C01").Remove(0, 5) & Space(1) & Fun_App10.Trim(tbx.Rows(0)("C02")) & Space(1) & Fun_App10.Trim(tbx.Rows(0)("位置"))

                        LabelPrn3.Text = "----------------------------"
                        ' A width of 9 or less, including the default "0", keeps PrnStr
                        ' formatting. A larger width wraps the name and note at that many
                        ' characters.
                        If CDBL_X(opby_s服務一行字數) <= 9 Then
                            LabelPrn4A.Text = PrnStr(ItemColPur, row("CodeName").ToString.Trim, False)
                            LabelPrn4B.Text = row("服務備註").ToString.Trim
                        Else
                            LabelPrn4A.Text = Fun_App10.fun_FlagNewline_V(Fun_App10.Trim(row("CodeName").ToString.Trim()), CINT_X(opby_s服務一行字數), 0, 0, 0)
                            LabelPrn4B.Text = Fun_App10.fun_FlagNewline_V(Fun_App10.Trim(row("服務備註").ToString.Trim), CINT_X(opby_s服務一行字數), 0, 0, 0)
                            ' Label height follows the wrapped line count: three lines give 17 × 3
                            ' = 51, and a single line keeps 15. The note label and its draw point
                            ' are moved down to sit just below it.
                            Dim splitArr1() As String = Split(LabelPrn4A.Text, vbNewLine)
                            If splitArr1.Length >= 2 Then
                                LabelPrn4A.Height = 17 * splitArr1.Length
                            Else
                                LabelPrn4A.Height = 15
                            End If
                            LabelPrn4B.Top = LabelPrn4A.Top + LabelPrn4A.Height
                            drawPointPrn4B.Y = LabelPrn4B.Top
                        End If
                        ' Margins are zeroed before each job so the label content starts at the
                        ' page edge.
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Bottom = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Left = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Right = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Top = 0

                        ' One print job per unit, so a row with quantity 3 yields three separate
                        ' labels.
                        Call PrintDocument_print(PrintDocument6, True)

                    Next
                Next
                '印服務
                For Each row In tbz.Rows
                    ' Service rows use ItemName and 摘要內容 with no wrapping. In split mode tbz was
                    ' already cleared, so this loop prints nothing.
                    For I1 = 1 To row("數量")
                        LabelPrn2_2.Text = tbx.Rows(0)("C01").ToString.Remove(0, 5) & Space(1) & tbx.Rows(0)("C02") & Space(1) & tbx.Rows(0)("位置")
                        LabelPrn2_3.Text = "碼:" & tbx.Rows(0)("A01").ToString.Trim.Substring(tbx.Rows(0)("A01").ToString.Trim.Length - 4) & " 序:" & I1.ToString & " $" & FormatRound(row("定價").ToString.Trim, False, False)
                        LabelPrn3.Text = "----------------------------"
                        LabelPrn4A.Text = PrnStr(ItemColPur, row("ItemName").ToString.Trim, False)
                        LabelPrn4B.Text = row("摘要內容").ToString.Trim

                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Bottom = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Left = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Right = 0
                        PrintDocument6.PrinterSettings.DefaultPageSettings.Margins.Top = 0

                        Call PrintDocument_print(PrintDocument6, True)
                    Next
                Next


                ' The tables are cleared only after every job has run, because each PrintPage
                ' handler reads them.
                PuC207 = oldPuC207

                tbx.Rows.Clear()
                tby.Rows.Clear()
                tbz.Rows.Clear()
            End If
        Catch ex As Exception

        Finally
            PuC207 = oldPuC207
            PuC208 = oldPuC208
            PuC79 = oldPuC79
            PuC131 = oldPuC131
        End Try
    End Sub
    ''' <summary>
    ''' 2022/09/21 改寫為 78mm熱感紙
    ''' </summary>
    ''' <param name="bolList"></param>
    ''' <param name="bolTemp"></param>
    ''' <param name="bolPrnAdd"></param>
    ''' <param name="opby_sin_服務分類"></param>
    ''' <param name="opby_snotin_服務分類"></param>
    Private Sub Sub_PrnA78(Optional bolList As Boolean = False, Optional bolTemp As Boolean = False, Optional bolPrnAdd As Boolean = False, Optional opby_le分開印 As Boolean = False, Optional opby_sin_服務分類 As String = "", Optional opby_snotin_服務分類 As String = "", Optional opby_s每筆分開 As String = "", Optional opby_s自訂印表機 As String = "")
        ' Same save-and-restore of the four globals as the label routine. Errors are swallowed and
        ' Finally restores the values.
        Dim oldPuC207 = PuC207
        Dim oldPuC208 = PuC208
        Dim oldPuC79 = PuC79
        Dim oldPuC131 = PuC131
        Try
            ' Split mode overrides print mode, split flag and printer from the parameters for this
            ' run.
            If opby_le分開印 Then
                PuC131 = "B"
                PuC208 = opby_s每筆分開
                PuC79 = opby_s自訂印表機
            End If
            Dim prn加點次 As String
            If bolPrnAdd Then
                prn加點次 = fw("【加點】")
            Else
                prn加點次 = ""
            End If
            Dim sql_位置 As String
            ' Location fragment is built exactly as in the label routine, with quotes doubled for
            ' the SQL literal.
            If PuC121 = "A" Then
                sql_位置 = ",'[" & Labelarea.Text.Trim.Replace("'", "''") & "] " & LabelTBname.Text.Trim.Replace("'", "''") & prn加點次.Replace("'", "''") & "' as 位置 "
            Else
                If ButtonNO.Text.Substring(0, 2) = fw("自訂") Then
                    sql_位置 = ",'" & prn加點次.Replace("'", "''") & "' as 位置 "
                Else
                    sql_位置 = ",'" & ButtonNO.Text.Replace("'", "''") & prn加點次.Replace("'", "''") & "' as 位置 "
                End If

            End If
            ' Fills tbx/tby/tbz, which PrintDocument3/5 read through their PrintPage handlers.
            Call Fun_Print.sub_PrnA58_78_SQL(tbx, tby, tbz, TxtA01.Text.Trim, "A", Me, bolList, bolTemp, bolPrnAdd, sql_位置, opby_sin_服務分類, opby_snotin_服務分類)
            '不列印 tbz，才清空
            If opby_le分開印 Then tbz.Clear()

            ' With no items and no services nothing prints, but the tables are still cleared
            ' below.
            If tby.Rows.Count <= 0 And tbz.Rows.Count <= 0 Then
            Else
                '因為 PuC131   A,B的內容匯不一樣
                If bolList = False Then
                    ' Without the list flag the whole order goes out as a single PrintDocument3
                    ' job.
                    Call PrintDocument_print(PrintDocument3, False)
                Else
                    ' PuC209 is applied as the temporary size for list printing and restored in
                    ' Finally.
                    PuC207 = PuC209
                    print_size_ch()
                    '每筆服務分開
                    If (PuC208 = "A" Or PuC208 = "X") Then


                        ' The data is copied aside so tby/tbz can be refilled with one row at a
                        ' time. The print handler only ever sees the current row.
                        Dim ttb As DataTable = tby.Copy
                        Dim ttz As DataTable = tbz.Copy
                        tby.Rows.Clear()
                        tbz.Rows.Clear()

                        For J1 As Integer = 0 To ttb.Rows.Count - 1
                            '運費 的 項目，不列出來
                            If ttb.Rows(J1)("Code").ToString.Trim() = PuPOS服務費項目 Then
                                Continue For
                            End If

                            Dim newRow = tby.NewRow
                            ' In "X" mode quantity is split into units. A row with 定價 120 and 數量 3
                            ' prints three jobs, each with 數量 1 and CodeM = 120 rounded to
                            ' intRound digits.
                            If PuC208 = "X" Then
                                For I1 As Integer = 1 To CINT_X(ttb.Rows(J1)("數量"))
                                    For intC1 As Integer = 0 To ttb.Columns.Count - 1
                                        newRow(intC1) = ttb.Rows(J1)(intC1)
                                    Next
                                    newRow("數量") = 1
                                    newRow("CodeM") = RoundS(CDBL_X(newRow("定價")), intRound)
                                    tby.Rows.Add(newRow)

                                    Call PrintDocument_print(PrintDocument5, bolList)
                                    ' The table is emptied after each job so the next job holds
                                    ' only its own row.
                                    tby.Rows.Clear()
                                Next
                            Else
                                For intC1 As Integer = 0 To ttb.Columns.Count - 1
                                    newRow(intC1) = ttb.Rows(J1)(intC1)
                                Next
                                tby.Rows.Add(newRow)
                                Call PrintDocument_print(PrintDocument5, bolList)
                                tby.Rows.Clear()
                            End If
                        Next
                        ' Services always print one job per row, copying every column into an
                        ' otherwise empty tbz.
                        For J1 As Integer = 0 To ttz.Rows.Count - 1
                            Dim newRow = tbz.NewRow
                            For intC1 As Integer = 0 To ttz.Columns.Count - 1
                                newRow(intC1) = ttz.Rows(J1)(intC1)
                            Next
                            tbz.Rows.Add(newRow)
                            Call PrintDocument_print(PrintDocument5, bolList)
                            tbz.Rows.Clear()
                        Next
                    Else
                        Call PrintDocument_print(PrintDocument5, bolList)
                    End If
                End If
            End If
            ' Clearing here covers every path, including the empty-result case.
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception

        Finally
            PuC207 = oldPuC207
            PuC208 = oldPuC208
            PuC79 = oldPuC79
            PuC131 = oldPuC131
        End Try
    End Sub
    ''' <summary>
    ''' Fills the tables for the full-page print. When PuC13 is "F" it exports to Excel; otherwise
    ''' it builds a print string and prints PrintDocument1.
    ''' </summary>
    Private Sub Sub_PrnA4All(ByVal bolAll As Boolean)
        '列印A4 36，全部列印

        Dim pub_PrintToFile As String = ""
        Fun_Print.Sub_PrnA4All_SQL(tbx, tby, tbz, TxtA01.Text.Trim, "A", Me)
        If PuC13 = "F" Then
            Fun_Print.PrnExcelA4(tbx, tby, tbz, Me)
        Else  '列印A4 36
            Call Fun_Print.PrnXA4ALL(bolAll, Me, tbx, tby, tbz, pub_PrintToFile, prPrintStr, "")
            ' The generated text goes into prPrintStr because PrintDocument1_PrintPage passes that
            ' field to Fun_Print.
            prPrintStr = pub_PrintToFile
            pub_PrintToFile = ""
            Call PrintDocument_print(PrintDocument1, False)
        End If

        ' The temporary PrintDitll table made for this print is dropped before the shared tables
        ' are cleared.
        Call Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
        tbx.Rows.Clear()
        tby.Rows.Clear()
        tbz.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Each PrintPage handler forwards to the matching Fun_Print routine with the shared tables, so
    ''' their contents at print time decide what is drawn.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Call Fun_Print.PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Call Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Call Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    Private Sub PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage
        Call Fun_Print.PrintDocument4_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage
        Call Fun_Print.PrintDocument5_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    ''' <summary>
    ''' Does nothing without an order number or unless PuC237 is "B". Any check that fails raises an
    ''' error, which the Catch shows as a message box.
    ''' </summary>
    Private Sub subInvoice(byle載具 As Boolean, byle會員載具 As Boolean)
        If TxtA01.Text.Trim = "" Then Exit Sub
        If PuC237 <> "B" Then Exit Sub
        ' The status label is refreshed before and after setting its text so it paints before the
        ' blocking work starts.
        TL1.Visible = True

        TL1.Refresh()
        TL1.Text = fw("列印中...請稍後...")
        TL1.Refresh()
        '列印發票   
        Dim opby統編 As String = ""
        Dim opby統編typeNO As String = ""
        Try
            Dim tmpstr As String = ""
            ' A non-empty result from the warehouse check becomes the error text and stops
            ' invoicing.
            tmpstr = Fun_Print.funCheckInfo(PuWarehouse)
            If tmpstr <> "" Then
                Err.Description = tmpstr
                Err.Raise(1)
            End If

            ' PuC111 picks the invoice path. "A" requires PuC74, "B" requires PuC73, and "C" and
            ' "D" skip checks. "E", "F" and "H" run the electronic check, with "H" using its own
            ' variant.
            Select Case PuC111
                Case "A"
                    If PuC74.Trim = "" Then
                        Err.Description = "未設定二聯發票機接孔，無法開立" & strNewLine & "請至上方功能列【使用設定】【單據列印】【發票列印】【發票設定】設定"
                        Err.Raise(1)
                    End If
                Case "B"
                    If PuC73.Trim = "" Then
                        Err.Description = "未設定三聯發票機，無法開立" & strNewLine & "請至上方功能列【使用設定】【單據列印】【發票列印】【發票設定】設定"
                        Err.Raise(1)
                    End If
                Case "C"
                Case "D"
                Case "E", "F", "H"
                    If PuC111 = "H" Then
                        Call Fun_Print.funCheckInfo_電子發票_光貿(PuWarehouse, tmpstr, False)
                    Else
                        Call Fun_Print.funCheckInfo_電子發票(PuWarehouse, tmpstr, False)
                    End If

                    If tmpstr <> "" Then
                        Err.Description = tmpstr
                        Err.Raise(1)
                    End If
                    ' The carrier prompt runs only for a plain carrier, not a member carrier. It
                    ' is pre-filled with the customer's stored C59, or with my_手機載具碼 when that is
                    ' blank.
                    If byle載具 And byle會員載具 = False Then

                        Dim strIn載具 As String = ""
                        If TxtC04.Text.Trim <> "" Then
                            Dim strSql As String
                            strSql = String.Format("select C59 from TBA037 where A01={0}", SqlInsert(TxtC04.Text, False))
                            strIn載具 = AdoConn1.GetData(AdoConn1, strSql, False)
                        End If
                        If strIn載具.Trim = "" Then
                            strIn載具 = my_手機載具碼
                        End If

                        Dim Hinv As New frmDSInvBarCode2
                        Hinv.Owner = Me

                        ' When the dialog returns type "3" with a value and a customer is set, the
                        ' customer's stored C59 is updated, but only if it differs.
                        If Hinv.gHelp(PuWarehouse, strIn載具, opby統編typeNO, opby統編) = True Then
                            If opby統編typeNO = "3" And opby統編.Trim <> "" And TxtC04.Text.Trim <> "" Then
                                Dim iSql2 As String = ""
                                iSql2 = String.Format(" update TBA037 set C59={0} where C59<>{0}", SqlInsert(opby統編, False))
                                iSql2 = iSql2 & String.Format(" and A01={0}", SqlInsert(TxtC04.Text, False))
                                AdoConn1.objCmd.CommandText = iSql2
                                AdoConn1.objCmd.ExecuteNonQuery()
                            End If

                        End If
                        Hinv.Close()
                        Hinv.Dispose()
                    End If
                    ' A member carrier uses the customer code as the value with type "6", except
                    ' on path "H", which leaves both empty.
                    If byle載具 = False And byle會員載具 Then
                        If PuC111 <> "H" Then
                            opby統編typeNO = "6"
                            opby統編 = TxtC04.Text.Trim
                        End If
                    End If
            End Select
            Dim strErr1 As String = ""
            ' When PuC277 is "A", the order's e-mail delivery setting must pass its check before
            ' any invoice is issued.
            If PuC277 = "A" Then
                If fun_chack_SalesOrder_InvMail(TxtA01.Text, strErr1) = False Then
                    Err.Description = fw("POS發票開立,設定eMail交付.錯誤如下!!" & vbCrLf2 & strErr1)
                    Err.Raise(1)
                End If
            End If
            ' The invoice form is opened only when Txttax3 is positive, passing the carrier type
            ' and value gathered above.
            If CDBL_X(Txttax3.Text) > 0 Then
                Dim Hinv As New frmDSInvoice
                Hinv.Owner = Me
                Hinv.gHelp(TxtA01.Text, TxtC04.Text.Trim, txtC03.Text.Trim, Txttax1.Text, Txttax2.Text, Txttax3.Text, "1", True, 0, Me.Name, opby統編, opby統編typeNO, False, False)
                Hinv.Close()
            End If


            ' A positive TxtC26 opens the pending-deduction form, but only when PuC165 is "A".
            If CDBL_X(TxtC26.Text) > 0 Then
                If PuC165 = "A" Then
                    Dim H待扣 As New frmDSInvoiceSaveM
                    H待扣.Owner = Me
                    H待扣.gHelp(TxtA01.Text, TxtC04.Text.Trim, txtC03.Text.Trim, CDBL_X(TxtC26.Text), "1", True, Me.Name, opby統編, opby統編typeNO)
                End If
            End If


        Catch ex As Exception
            MsgBox1.funMsgbox(ErrStr(ex, Err, False), "Ok", "", "", "", True, False)
        Finally
            ' Finally always hides the status label, whether invoicing succeeded or failed.
            TL1.Visible = False
            TL1.Refresh()

        End Try

    End Sub

    ''' <summary>
    ''' Handles the cancel button. PuC21 is restored from O_PUC21 first, so it is reset even when
    ''' nothing is cancelled.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        PuC21 = O_PUC21
        ' Row 0 column 2 of both grids blank and TxtC26 zero means nothing was entered, so the
        ' form just resets without asking. Both tables need at least one row.
        If mydt2.Rows(0)(2).ToString.Trim = "" And mydt3.Rows(0)(2).ToString.Trim = "" And CDBL_X(TxtC26.Text) = 0 Then
            Set_first(True)
            Exit Sub
        End If

        ' Answering No to the confirmation also resets the form, without deleting anything.
        If MsgBox1.funMsgbox("要取消此交易資料？", "YesNo", "取消交易", "", "", True, False) = False Then   '按取消鈕
            Set_first(True)
            Exit Sub
        End If
        ' Mode "A" deletes the saved order, clears both grids, reloads defaults and the day's
        ' latest serial, and redraws the grid. When pu_lu is "B" it also clears the temporary
        ' tables and the table label.
        If Pos_mode = "A" Then   '按取消鈕

            '刪除資料

            Call DEL_SV()

            lblItem.Text = ""
            mydt2.Clear()
            mydt3.Clear()
            Call Sub_設定初始值()
            Call Sub_當日最新交易序號(AdoConn1)

            Call ShowGrid()

            Set_first(True)
            If pu_lu = "B" Then
                Call CLS_TEMP_TABLE(False)
                pu_lu = ""
                LabelTBID.Text = ""
            End If
        ElseIf Pos_mode = "C" Then
            ' Mode "C" only clears the temporary tables, and any other mode hides the form.
            Call CLS_TEMP_TABLE(True)

        Else
            Me.Hide()
        End If

        ' Reached only after a confirmed cancel; the early exits above skip it.
        DelPicBox()
    End Sub

End Class
