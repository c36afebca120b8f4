' Issues or voids the invoice for the sale numbered by str銷售單號, starting from the btn3IV click.
' The click handler looks up the sale's Whid, then, when myDataFlag is "1", dispatches on PuC111
' to an issuing routine. Otherwise it reads the sale's invoice row from TBINVO, filtered on C10
' and on the detail C01, and dispatches on its C16 type to the matching void path. The two
' electronic routines check the buyer tax number, mail settings and carrier info, issue the
' invoice, then mail a PDF or print it; on success they set GY, close the form and return True.
' open_3 prints through fun_PrnInvoice, which splits mydt1 into item tables, fills the shared
' prPrintStr and sends PrintDocument1 to the printer named by PuC73.
Imports EZInvoice
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Net.Mail
Imports EZTSlogic.ClassGlobal
Imports EZTSlogic.clsMySalBoard

Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Issues the electronic invoice when myDataFlag is "1" and voids it for any other value. It
    ''' returns False only when a step raised an error; both success paths close the form.
    ''' Validation failures go through Err.Raise, so the Catch block shows the preset
    ''' Err.Description. The Finally block restores the cursor state and hides lblmsg on every exit,
    ''' including the early Return True.
    ''' </summary>
    Private Function open_電子發票(ByVal Whid As String, ByVal by_le無銷單開立 As Boolean) As Boolean
        Dim strErr As String = ""
        Dim strNewInvoice As String = ""

        txtC03.Text = txtC03.Text.Trim
        ' Paired with sub_FormLoadMose(False) in Finally. DoEvents lets the status label paint
        ' before the long-running calls below block the UI thread.
        Call sub_FormLoadMose(True)
        If myDataFlag = "1" Then
            lblmsg.Text = "電子發票開立中..."
        Else
            lblmsg.Text = "電子發票作廢中..."
        End If
        lblmsg.Visible = True
        Application.DoEvents()
        '------------------------------------------------------------------------------------
        Try
            ' With no sales number nothing is issued, yet True is returned and the form stays
            ' open.
            If str銷售單號.Trim = "" Then Return True
            ' CDbl_X turns the displayed total into a number. Only a total of exactly 0 stops
            ' issuing; negative totals pass this check.
            If CDbl_X(lbltotal.Text.Trim) = 0 Then
                Err.Description = fw("銷售總額為0，無法開立")
                Err.Raise(1)
            End If
            Dim N As Integer = 0
            If myDataFlag = "1" Then
                If txtC03.Text.Trim <> "" Then
                    ' A valid buyer tax number turns on CheckBoxprnList, so tmbolPrnList below
                    ' becomes True for such sales even if the user had cleared the box.
                    If fun_chack_isRocInvoice(txtC03.Text.Trim, strErr) = False Then
                        Err.Description = fw(strErr)
                        Err.Raise(1)
                    Else
                        CheckBoxprnList.Checked = True
                    End If
                End If
                If CheckBoxMail.Checked = True Then


                    ' Runs only when the user chose mail delivery; the strErr from the check
                    ' becomes the raised message.
                    If fun_chack_SalesOrder_InvMail(str銷售單號, strErr) = False Then
                        Err.Description = fw(strErr)
                        Err.Raise(1)
                    End If


                End If

                Dim StrCheck As String = ""
                ' Carrier categories "6" and "3" are always validated as if mail were chosen.
                ' Other categories pass the checkbox state, so the mail requirement follows the
                ' user's choice.
                Select Case my載具分類
                    Case "6", "3"
                        If funCheckInfo_電子發票(Whid, strErr, True) = False Then StrCheck = strErr
                    Case Else
                        If funCheckInfo_電子發票(Whid, strErr, CheckBoxMail.Checked) = False Then StrCheck = strErr
                End Select
                ' The length rule runs only when funCheckInfo_電子發票 passed, so that function's
                ' message takes priority. txtC03 was trimmed at the top, so "1234567 " is checked
                ' as 7 characters and rejected.
                If StrCheck.Trim = "" Then
                    If txtC03.Text.Trim <> "" Then
                        If txtC03.Text.Length <> 8 Then
                            StrCheck = "買方【統一編號】請輸入8碼."
                        End If
                    End If
                End If
                If StrCheck <> "" Then
                    Err.Description = StrCheck
                    Err.Raise(1)
                End If
                ' Type code 5 is the same value btn3IV_Click reads from TBINVO.C16 to route a void
                ' back to this method. N stays 0, and strNewInvoice receives the issued number
                ' used by the mail and print calls. If issuing fails, control jumps to SubEnd,
                ' which returns True with the form still open.
                If funInvoice_電子發票(N, Whid, 5, strNewInvoice) = True Then
                    Dim tmbolPrnList As Boolean = False
                    If CheckBoxprnList.Checked = True Then tmbolPrnList = True
                    ' When a carrier number is present, nothing is mailed or printed; the invoice
                    ' is only issued.
                    If my載具numeric.Trim = "" Then
                        If CheckBoxMail.Checked = True Then
                            Dim bolNoExportMailpdf As Boolean = False
                            ' Without a buyer tax number, bolNoExportMailpdf suppresses the PDF
                            ' export for the mail.
                            If txtC03.Text.Trim = "" Then
                                bolNoExportMailpdf = True
                            End If
                            Dim MainEmail As Integer = fun_電子發票mail格式()
                            ' The invoice already exists at this point, so a mail failure is
                            ' reported as a resend request and the issue is not undone.
                            If fun_create_電子發票Pdf(False, strNewInvoice, Whid, MainEmail, tmbolPrnList, bolNoExportMailpdf, str銷售單號, strErr) = False Then
                                Err.Description = "發票已開立成功!!" & vbCrLf2 & "寄送發票異常,請補寄即可."
                                Err.Raise(1)
                            Else
                                If fun_SalesMail(str銷售單號, strNewInvoice, strErr) = False Then
                                    Err.Description = strErr
                                    Err.Raise(1)
                                End If
                            End If
                        Else
                            ' PuC276 "D" prints on the USB POS route. "B", "C" and "Z" use
                            ' fun_prn電子發票 with a style taken from PuC324. Any other value prints
                            ' nothing but still counts as success.
                            Select Case PuC276
                                Case "D"
                                    If fun_prn電子發票_USBPOS(strNewInvoice, Whid, 1, tmbolPrnList, str銷售單號, strErr) = False Then
                                        Err.Description = strErr
                                        Err.Raise(1)
                                    End If
                                Case "B", "C", "Z"
                                    Dim tm64PrnStyle As Integer = 4
                                    ' Maps PuC324 to a print style: "A" gives 2, "C" gives 3, and
                                    ' anything else, including empty, gives 4.
                                    Select Case PuC324
                                        Case "A"
                                            tm64PrnStyle = 2
                                        Case "C"
                                            tm64PrnStyle = 3
                                        Case Else
                                            tm64PrnStyle = 4
                                    End Select
                                    If fun_prn電子發票(False, strNewInvoice, Whid, tm64PrnStyle, tmbolPrnList, str銷售單號, strErr) = False Then
                                        Err.Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                        Err.Raise(1)
                                    End If
                            End Select
                        End If
                    End If
                    ' GY flags success to the caller. my無銷售開立成功 simply mirrors by_le無銷單開立, and
                    ' both calls in btn3IV_Click pass False.
                    GY = True
                    If by_le無銷單開立 = True Then
                        my無銷售開立成功 = True
                    Else
                        my無銷售開立成功 = False
                    End If
                    Me.Close()
                    Return True
                Else
                    GoTo SubEnd
                End If
            Else
                ' Void branch. On False it falls to SubEnd, which returns True without showing a
                ' message here.
                If fun電子發票_作廢("") = True Then
                    GY = True
                    MsgBox_fw("發票已作廢")
                    Me.Close()
                    Return True
                Else
                    GoTo SubEnd
                End If
            End If

        Catch ex As Exception
            ' Three StackTrace objects are built from the same exception to read the top frame's
            ' line, method and file. These details are appended only when the description contains
            ' "System.", which excludes the messages set above.
            Dim strErrorLine As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetFileLineNumber.ToString
            Dim strErrorMethod As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetMethod.Name
            Dim strErrorFile As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetFileName
            If InStr_fw(Err.Description, "System.") <> 0 Then
                MsgBox_fw(Err.Description & strNewLine2 & strErrorLine & " | " & strErrorMethod & " | " & strErrorFile)
            Else
                MsgBox_fw(Err.Description)
            End If
            Return False
        Finally
            Call sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try


        '===================================.
SubEnd:
        Return True
    End Function

    ''' <summary>
    ''' Same flow as open_電子發票, but through the 光貿 check, issue, mail and print functions. It uses
    ''' type code 6 and picks the printer setting by buyer tax number instead of by PuC276.
    ''' </summary>
    Private Function open_電子發票_光貿(ByVal Whid As String, ByVal by_le無銷單開立 As Boolean) As Boolean
        Dim strErr As String = ""
        Dim strNewInvoice As String = ""
        txtC03.Text = txtC03.Text.Trim
        Call sub_FormLoadMose(True)
        If myDataFlag = "1" Then
            lblmsg.Text = "光貿電子發票開立中..."
        Else
            lblmsg.Text = "光貿電子發票作廢中..."
        End If
        lblmsg.Visible = True
        Application.DoEvents()
        '------------------------------------------------------------------------------------
        Try
            If str銷售單號.Trim = "" Then Return True
            If CDbl_X(lbltotal.Text.Trim) = 0 Then
                Err.Description = fw("銷售總額為0，無法開立")
                Err.Raise(1)
            End If
            Dim N As Integer = 0
            If myDataFlag = "1" Then
                If txtC03.Text.Trim <> "" Then
                    If fun_chack_isRocInvoice(txtC03.Text.Trim, strErr) = False Then
                        Err.Description = fw(strErr)
                        Err.Raise(1)
                    Else
                        CheckBoxprnList.Checked = True
                    End If
                End If
                If CheckBoxMail.Checked = True Then


                    If fun_chack_SalesOrder_InvMail(str銷售單號, strErr) = False Then
                        Err.Description = fw(strErr)
                        Err.Raise(1)
                    End If


                End If

                Dim StrCheck As String = ""
                Select Case my載具分類
                    Case "6", "3"
                        If funCheckInfo_電子發票_光貿(Whid, strErr, True) = False Then StrCheck = strErr
                    Case Else
                        If funCheckInfo_電子發票_光貿(Whid, strErr, CheckBoxMail.Checked) = False Then StrCheck = strErr
                End Select
                If StrCheck.Trim = "" Then
                    If txtC03.Text.Trim <> "" Then
                        If txtC03.Text.Length <> 8 Then
                            StrCheck = "買方【統一編號】請輸入8碼."
                        End If
                    End If
                End If
                If StrCheck <> "" Then
                    Err.Description = StrCheck
                    Err.Raise(1)
                End If
                ' Type code 6 matches the C16 value that btn3IV_Click routes back here for voids.
                If funInvoice_電子發票_光貿(N, Whid, 6, strNewInvoice) = True Then
                    Dim tmbolPrnList As Boolean = False
                    If CheckBoxprnList.Checked = True Then tmbolPrnList = True
                    If my載具numeric.Trim = "" Then
                        If CheckBoxMail.Checked = True Then
                            ' Unlike open_電子發票, the mail format here depends on the buyer tax
                            ' number text, and no PDF-suppression flag is passed.
                            Dim MainEmail As Integer = fun_電子發票mail格式_光貿(txtC03.Text)
                            If fun_create_電子發票Pdf_光貿(strNewInvoice, Whid, MainEmail, str銷售單號, strErr) = False Then
                                Err.Description = "發票已開立成功!!" & vbCrLf2 & "寄送發票異常,請補寄即可."
                                Err.Raise(1)
                            Else
                                If fun_SalesMail(str銷售單號, strNewInvoice, strErr) = False Then
                                    Err.Description = strErr
                                    Err.Raise(1)
                                End If
                            End If
                        Else
                            ' The setting depends on the buyer: PuC417 when txtC03 is empty,
                            ' PuC418 otherwise. Value "B" prints on the USB POS route. Any other
                            ' value is converted by CINT_X and passed as the print style; for
                            ' example, PuC418 = "3" gives style 3.
                            If txtC03.Text.Trim = "" Then
                                If PuC417 = "B" Then
                                    If fun_prn電子發票_USBPOS_光貿(strNewInvoice, Whid, 1, tmbolPrnList, str銷售單號, strErr) = False Then
                                        Err.Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                        Err.Raise(1)
                                    End If
                                Else
                                    If fun_prn電子發票_光貿(False, strNewInvoice, Whid, CINT_X(PuC417), str銷售單號, strErr) = False Then
                                        Err.Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                        Err.Raise(1)
                                    End If
                                End If
                            Else
                                If PuC418 = "B" Then
                                    ' For buyers with a tax number, the list flag is passed as
                                    ' True regardless of CheckBoxprnList.
                                    If fun_prn電子發票_USBPOS_光貿(strNewInvoice, Whid, 1, True, str銷售單號, strErr) = False Then
                                        Err.Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                        Err.Raise(1)
                                    End If
                                Else
                                    If fun_prn電子發票_光貿(False, strNewInvoice, Whid, CINT_X(PuC418), str銷售單號, strErr) = False Then
                                        Err.Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                        Err.Raise(1)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    GY = True
                    If by_le無銷單開立 = True Then
                        my無銷售開立成功 = True
                    Else
                        my無銷售開立成功 = False
                    End If
                    Me.Close()
                    Return True
                Else
                    GoTo SubEnd
                End If
            Else
                If fun電子發票_作廢_光貿("") = True Then
                    GY = True
                    MsgBox_fw("發票已作廢")
                    Me.Close()
                    Return True
                Else
                    GoTo SubEnd
                End If
            End If

        Catch ex As Exception
            Dim strErrorLine As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetFileLineNumber.ToString
            Dim strErrorMethod As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetMethod.Name
            Dim strErrorFile As String = New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetFileName
            If InStr_fw(Err.Description, "System.") <> 0 Then
                MsgBox_fw(Err.Description & strNewLine2 & strErrorLine & " | " & strErrorMethod & " | " & strErrorFile)
            Else
                MsgBox_fw(Err.Description)
            End If
            Return False
        Finally
            Call sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try


        '===================================.
SubEnd:
        Return True
    End Function
    ''' <summary>
    ''' For myDataFlag "1" it validates, prints the three-part invoice and records it only when
    ''' printing returned a nonzero N. For any other value it voids via funInvoiceX. Each failure
    ''' shows a message and leaves the form open.
    ''' </summary>
    Private Sub open_3(ByVal Whid As String)
        ' PuC73 is also the PrinterName assigned in fun_PrnInvoice, so issuing stops here when it
        ' is blank.
        If PuC73.Trim = "" Then
            MsgBox_fw("未設立三聯發票機，無法開立" & strNewLine2 & "請至上方功能列【發票機設定】設定")
            Exit Sub
        End If
        If str銷售單號.Trim = "" Then Exit Sub

        If lbltotal.Text.Trim = 0 Then
            MsgBox_fw("銷售總額為0，無法開立")
            Exit Sub
        End If
        Dim strErr As String = ""

        If txtC03.Text.Trim <> "" Then
            If fun_chack_isRocInvoice(txtC03.Text.Trim, strErr) = False Then
                MsgBox_fw(strErr)
                Exit Sub
            End If
        End If

        Dim N As Integer = 0
        If myDataFlag = "1" Then

            Dim tmStr As String = ""
            ' funCheckInfo reports problems as text; an empty string means the data passed.
            tmStr = funCheckInfo(Whid)
            If tmStr <> "" Then
                MsgBox_fw(tmStr)
                Exit Sub
            End If

            ' fun_PrnInvoice returns 0 when printing threw, which skips recording via funInvoice.
            N = fun_PrnInvoice(str銷售單號.Trim, bPOS)
            If N <> 0 Then
                If funInvoice(N, 3, Whid) = True Then
                    GY = True
                    Me.Close()
                    Exit Sub
                End If
            End If
        Else

            If funInvoiceX = True Then
                GY = True
                MsgBox_fw("發票已作廢")
                Me.Close()
            End If
        End If


    End Sub


    ''' <summary>
    ''' Disables the whole form while working so the button cannot be pressed twice. Finally
    ''' re-enables it even after an error.
    ''' </summary>
    Private Sub btn3IV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IV.Click
        Me.Enabled = False
        Application.DoEvents()
        Try

            Dim strSQL As String
            Dim dtTmp As DataTable
            Dim strErrmsg As String



            ' Whid comes from TBB009.C43 of the sale; appending "" turns a missing value into an
            ' empty string.
            strSQL = String.Format(" select C43 from TBB009 where A01={0}", SqlInsert(str銷售單號))
            Dim Whid As String = AdoConn1.GetData(AdoConn1, strSQL) & ""
            If myDataFlag = "1" Then
                ' PuC111 selects the invoice kind to issue; values other than A, B, C, E, F and H
                ' do nothing.
                Select Case PuC111
                    Case "A"
                        open_2(Whid)
                    Case "B"
                        open_3(Whid)
                    Case "C"
                        open_h(Whid)
                    Case "E", "F"
                        open_電子發票(Whid, False)
                    Case "H"
                        ' PuC279 "A" presets the list checkbox before the 光貿 routine reads it.
                        If PuC279 = "A" Then
                            CheckBoxprnList.Checked = True
                        Else
                            CheckBoxprnList.Checked = False
                        End If
                        open_電子發票_光貿(Whid, False)
                End Select
            Else
                dtTmp = New DataTable
                strErrmsg = ""
                ' Reads only rows with C10 = 'Y' whose detail C01 is not 'C' for this sale. An
                ' empty result is reported as already voided, and only the first row decides the
                ' path.
                strSQL = " select a.* from TBINVO a,TBINVOD b "
                strSQL += " where a.A01=b.A01 and a.C10='Y' "
                strSQL += " and b.C01<>'C'"
                strSQL &= " and a.C17=" & SqlInsert(str銷售單號)
                dtTmp = AdoConn1.GetDataTable(AdoConn1, strSQL, strErrmsg)
                If dtTmp.Rows.Count <= 0 Then
                    Err.Description = "發票資料已作廢."
                    Err.Raise(1)
                Else
                    ' C16 is the invoice type stored when issuing. 2 and 3 route to open_2 and
                    ' open_3, 5 and 6 to the two electronic routines, and 0 or any other value to
                    ' open_h.
                    Dim C16 As Double = CDbl_X(dtTmp.Rows(0).Item("C16"))

                    If C16 = 0 Then
                        open_h(Whid)
                    ElseIf C16 = 2 Then
                        open_2(Whid)
                    ElseIf C16 = 3 Then
                        open_3(Whid)
                    ElseIf C16 = 5 Then
                        ' C21 = "Y" blocks the void, and the message names the number read from
                        ' C19.
                        If Trim(dtTmp.Rows(0).Item("C21")) = "Y" Then
                            Err.Description = "發票號碼:" & Trim(dtTmp.Rows(0).Item("C19")) & "，已折讓，無法作廢發票!!"
                            Err.Raise(1)
                        Else
                            ' MsgBox_fw returning 1 is the OK button of vbOKCancel; Cancel leaves
                            ' the invoice untouched.
                            If MsgBox_fw("確定將發票作廢，而且不可復原，確定要作廢!!", vbOKCancel, PuMsgHand) = 1 Then
                                open_電子發票(Whid, False)
                            End If
                        End If
                    ElseIf C16 = 6 Then
                        If Trim(dtTmp.Rows(0).Item("C21")) = "Y" Then
                            Err.Description = "發票號碼:" & Trim(dtTmp.Rows(0).Item("C19")) & "，已折讓，無法作廢發票!!"
                            Err.Raise(1)
                        Else
                            If MsgBox_fw("確定將發票作廢，而且不可復原，確定要作廢!!", vbOKCancel, PuMsgHand) = 1 Then
                                open_電子發票_光貿(Whid, False)
                            End If
                        End If
                    Else
                        open_h(Whid)
                    End If

                End If
            End If

            Exit Sub

        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            Application.DoEvents()
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Builds the three tables PrnInvoice_New needs, prints through PrintDocument1 and returns the
    ''' N it produced, or 0 after showing any error.
    ''' </summary>
    Private Function fun_PrnInvoice(ByVal strA01 As String, Optional ByVal bolPos As Boolean = False) As Integer
        Dim N As Integer = 0
        Dim tmstr As String = ""

        Try
            ' Each filter is cleared after ToTable, so mydt1's default view is left unfiltered for
            ' other code. tby gets the category A rows and tbz the categories B and D.
            mydt1.DefaultView.RowFilter = ""
            mydt1.DefaultView.RowFilter = " 項目類別代碼='A'"
            tby = mydt1.DefaultView.ToTable
            mydt1.DefaultView.RowFilter = ""
            mydt1.DefaultView.RowFilter = " 項目類別代碼='B' or 項目類別代碼='D'"
            tbz = mydt1.DefaultView.ToTable
            mydt1.DefaultView.RowFilter = ""
            Call subGetTbx(Me, tbx, strA01, bolPos)
            ' PrnInvoice_New writes its output into tmstr, which is stored in the shared
            ' prPrintStr before Print runs.
            N = PrnInvoice_New(Me, tbx, tby, tbz, tmstr, prPrintStr, bolPos)
            prPrintStr = tmstr
            tmstr = ""
            PrintDocument1.PrinterSettings.PrinterName = PuC73
            ' The paper size is applied only when a size named exactly INV3_paper exists;
            ' otherwise the printer's defaults remain.
            If INV3_paper <> "" Then
                For Each ps As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                    If ps.PaperName = INV3_paper Then
                        PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = ps ' This sets the printer defaults, hence the whole app will now use this paper size
                        PrintDocument1.DefaultPageSettings.PaperSize = ps ' this sets the printdocument

                    End If
                Next
            End If

            ' Print raises the PrintDocument's page events synchronously. Afterwards the temporary
            ' PrintDitll table is dropped and the three tables are emptied, so the next call
            ' starts clean.
            PrintDocument1.Print()
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "")
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "")
            Return 0
        End Try

        Return N
    End Function


    ''' <summary>
    ''' Serial-port counterpart of fun_PrnInvoice, with the same table preparation. Iv2_ready
    ''' prepares the port named by PuC74, Prn2Invoice composes the output into tmstr, and
    ''' Iv2_sendall sends it. Returns N, or 0 after showing an error.
    ''' </summary>
    Private Function fun_PrnInvoice2(ByVal strA01 As String, Optional ByVal bolPos As Boolean = False) As Integer
        Dim N As Integer = 0
        Dim tmstr As String = ""
        Dim sp1 As New IO.Ports.SerialPort
        Dim strReadSP As String = ""

        Try
            mydt1.DefaultView.RowFilter = ""
            mydt1.DefaultView.RowFilter = " 項目類別代碼='A'"
            tby = mydt1.DefaultView.ToTable
            mydt1.DefaultView.RowFilter = ""
            mydt1.DefaultView.RowFilter = " 項目類別代碼='B' or 項目類別代碼='D'"
            tbz = mydt1.DefaultView.ToTable
            mydt1.DefaultView.RowFilter = ""
            Call subGetTbx(Me, tbx, strA01, bolPos)
            Iv2_ready(sp1, PuC74, strReadSP)
            N = Prn2Invoice(sp1, Me, tbx, tby, tbz, tmstr, prPrintStr, bolPos)
            Iv2_sendall(sp1, tmstr)
            tmstr = ""
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "")
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "")
            Return 0
        End Try

        Return N
    End Function


End Class
