' Voids issued invoices and lays out this invoice form according to the invoice type in use. The
' void functions each open a transaction on the shared AdoConn1 command and flag the TBINVO header
' as voided. For the two electronic types they then ask a remote invoice client to cancel, and
' they commit only after that call succeeds, so a failed remote cancel rolls back the local flag.
' sub2or3_show shows or hides controls according to the type code and myDataFlag. open_2 ties the
' checks, the printing, the saving and the voiding together for two-part invoices. The remaining
' handlers print the prepared receipt text, open helper dialogs and help topics, and save
' warehouse settings as soon as the user changes them.
Imports System.Drawing.Printing 'PrtString
Imports System.Data.OleDb
Imports MessagingToolkit.QRCode.Codec '3.發票會用到
Imports ShopeeSDK

Partial Public Class frmDSInvoiceSaveM 'sub開立手開發票
    Inherits System.Windows.Forms.Form

#Region "變數"

#End Region

    ''' <summary>
    ''' Voids the electronic invoice of type C16=5 linked to str銷售單號. It returns True only after the
    ''' local update has run and the remote cancel has succeeded; on any failure it rolls back,
    ''' shows the error and returns False.
    ''' </summary>
    Private Function fun電子發票_作廢() As Boolean
        Dim myErrMsg As String = "", Strsql As String = ""
        Dim dTB As New DataTable
        Dim str統一編號 As String = ""
        Dim strDID As String = ""
        Dim str00 As String = ""
        Try
            ' The transaction is attached to the shared objCmd, so every ExecuteNonQuery below on
            ' that command commits or rolls back together.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            ' Finds active headers (C10='Y') whose detail rows have C01='C' for this sale. The
            ' join can return one row per matching detail, but only the first row is read.
            Strsql = " select a.* from TBINVO a,TBINVOD b "
            Strsql &= " where a.A01=b.A01 and a.C10='" & "Y" & "' "
            Strsql &= " and b.C01='C'"  '只抓取銷貨
            Strsql &= " and a.C17=" & SqlInsert(str銷售單號, False)

            dTB = AdoConn1.GetDataTable(AdoConn1, Strsql, myErrMsg)
            ' When no row is found, the invoice is taken to be already voided. Err.Raise jumps to
            ' the Catch block, which rolls back and shows this text.
            If dTB.Rows.Count <= 0 Then
                Err.Description = "發票資料已作廢."
                Err.Raise(1)
            End If
            ' A01 keys the update below, C18 selects the credentials row, and C19 becomes the
            ' remote "id" of the cancel request.
            str00 = Trim(dTB.Rows(0).Item("A01"))
            str統一編號 = Trim(dTB.Rows(0).Item("C18"))
            strDID = Trim(dTB.Rows(0).Item("C19"))

            '20200316 add
            If CDBL_X(dTB.Rows(0).Item("C16")) <> 5 Then '電子發票
                Err.Description = "非電子發票開立" & vbCrLf2 _
                            & "無法使用電子發票作廢!!"
                Err.Raise(1)
            End If

            '檢查是否可作廢
            If get_發票可作廢折讓日期(str00, myErrMsg) = False Then
                Err.Description = myErrMsg
                Err.Raise(1)
            End If

            '新增
            Strsql = " update TBINVO Set C10='" & "N" & "',C13=" & Ft_getdate()
            Strsql &= String.Format(",C26={0}", SqlInsert(getDay_yyyy_MM_dd(), False))
            Strsql &= String.Format(",C27={0}", SqlInsert(getDay_yyyy_MM_dd_HH_mm_ss(), False))
            Strsql &= " where A01=" & SqlInsert(str00, False)
            AdoConn1.objCmd.CommandText = Strsql
            AdoConn1.objCmd.ExecuteNonQuery()

            Dim strAUTHORISATION_CODE As String = "" '認證碼
            Dim strMERCHANT_ID As String = "" '特店代號
            ' When PuC109 is "B", the shared credentials come from PuC283/PuC284; otherwise they
            ' are read per tax ID from TBA001WHM columns C283/C284.
            If PuC109 = "B" Then '使用共用帳號時
                strAUTHORISATION_CODE = PuC283
                strMERCHANT_ID = PuC284
            Else
                Dim dTB1 As New DataTable
                Strsql = "select C283,C284 from TBA001WHM where A01='" & Replace(str統一編號, "'", "''") & "'"
                dTB1 = AdoConn1.GetDataTable(AdoConn1, Strsql, myErrMsg)
                ' The error is raised only when Err.Description is already non-empty; otherwise
                ' the first row of dTB1 supplies the two credentials.
                Err.Description = Err.Description
                If Err.Description = "" Then '取出來看有沒有設定認證碼
                Else
                    Err.Raise(1)
                End If
                strAUTHORISATION_CODE = Trim(dTB1.Rows(0).Item("C283")) '認證碼
                strMERCHANT_ID = Trim(dTB1.Rows(0).Item("C284")) '特店代號

                dTB1.Clear()
                dTB1.Reset()
            End If

            ' Builds the one-row request table the client expects. The columns are id,
            ' cancelReason, an empty returnTaxDocumentNumber, and a remark cut to at most 150
            ' characters of txtC09.
            Dim dTV As New DataTable, dTV_dr As DataRow '資料row
            dTV.Columns.Add("id", Type.GetType("System.String"))
            dTV.Columns.Add("cancelReason", Type.GetType("System.String"))
            dTV.Columns.Add("returnTaxDocumentNumber", Type.GetType("System.String"))
            dTV.Columns.Add("remark", Type.GetType("System.String"))
            dTV_dr = dTV.NewRow
            dTV_dr("id") = strDID
            dTV_dr("cancelReason") = "作廢"
            dTV_dr("returnTaxDocumentNumber") = ""
            dTV_dr("remark") = Microsoft.VisualBasic.Left(txtC09.Text.Trim, 150)
            dTV.Rows.Add(dTV_dr)

            Dim objInv As New EZInvoice.InvoiceClient
            Dim strRtnCode As String = ""
            Dim strRtnMsg As String = ""
            ' A False result raises myErrMsg, so the local void is rolled back and the record
            ' stays active.
            If Not objInv.fun_Del_Invoice(dTV, _
                                          pub電子發票_Url, _
                                          strAUTHORISATION_CODE, _
                                          strMERCHANT_ID, _
                                          strRtnCode, strRtnMsg, myErrMsg) Then
                Err.Description = myErrMsg
                Err.Raise(1)
            End If

            ' Commit happens only here, after both the local update and the remote cancel have
            ' succeeded.
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch MyException As Exception
            ' Every Err.Raise above, and any exception, ends here: rollback, ShowMsg with the
            ' current Err, then False.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, MyException, Err, "", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Voids an invoice of type C16 = 6 through the amegoClass client. The flow matches fun電子発票_作廢,
    ''' but this version has no void-date check, takes its credentials from C393/C394, and sends
    ''' only the invoice number held in C19.
    ''' </summary>
    Private Function fun電子發票_作廢_光貿() As Boolean
        Dim strAUTHORISATION_CODE As String = "" '認證碼
        Dim strMERCHANT_ID As String = "" '特店代號
        Dim strSQL As String = ""
        Dim myErrMsg As String = ""
        Dim dTB As New DataTable
        Dim str發票號碼 As String = ""
        Dim str統一編號 As String = ""
        Dim str_A01 As String = ""
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            strSQL = " select a.* from TBINVO a,TBINVOD b "
            strSQL &= " where a.A01=b.A01 and a.C10='" & "Y" & "' "
            strSQL &= " and b.C01='C'"  '只抓取銷貨
            strSQL &= " and a.C17=" & SqlInsert(str銷售單號, False)

            dTB = AdoConn1.GetDataTable(AdoConn1, strSQL, myErrMsg)
            If dTB.Rows.Count <= 0 Then
                Err.Description = "發票資料已作廢."
                Err.Raise(1)
            End If

            str_A01 = Trim(dTB.Rows(0).Item("A01"))
            str統一編號 = Trim(dTB.Rows(0).Item("C18"))
            str發票號碼 = Trim(dTB.Rows(0).Item("C19"))

            '20200702 add
            If CDBL_X(dTB.Rows(0).Item("C16")) <> 6 Then '光貿電子發票
                Err.Description = "非光貿電子發票開立" & vbCrLf2 _
                            & "無法使用電子發票作廢!!"
                Err.Raise(1)
            End If

            '新增
            strSQL = " update TBINVO Set C10='" & "N" & "',C13=" & Ft_getdate()
            strSQL &= String.Format(",C26={0}", SqlInsert(getDay_yyyy_MM_dd(), False))
            strSQL &= String.Format(",C27={0}", SqlInsert(getDay_yyyy_MM_dd_HH_mm_ss(), False))
            strSQL &= " where A01=" & SqlInsert(str_A01, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Credentials come from PuC393/PuC394 when PuC109 is "B"; otherwise they come from the
            ' TBA001WHM row matching the invoice's C18.
            If PuC109 = "B" Then
                strAUTHORISATION_CODE = PuC393
                strMERCHANT_ID = PuC394
            Else
                Dim dTB1 As New DataTable
                strSQL = "select C393,C394 from TBA001WHM where A01='" & Replace(str統一編號, "'", "''") & "'"
                dTB1 = AdoConn1.GetDataTable(AdoConn1, strSQL, myErrMsg)
                Err.Description = Err.Description
                If Err.Description = "" Then '取出來看有沒有設定認證碼
                Else
                    Err.Raise(1)
                End If
                strAUTHORISATION_CODE = Trim(dTB1.Rows(0).Item("C393")) '認證碼
                strMERCHANT_ID = Trim(dTB1.Rows(0).Item("C394")) '特店代號

                dTB1.Clear()
                dTB1.Reset()
            End If

            Dim objInv As New EZInvoice.amegoClass

            ' The request payload is a single row whose one column, CancelInvoiceNumber, carries
            ' the C19 value read above.
            Dim dt1 As New DataTable, dt_dr As DataRow '資料row
            dt1.Columns.Add("CancelInvoiceNumber", Type.GetType("System.String"))
            dt_dr = dt1.NewRow
            dt_dr("CancelInvoiceNumber") = str發票號碼
            dt1.Rows.Add(dt_dr)

            ' When fun_jsonc0501 returns False, its message is raised, the transaction rolls back,
            ' and the header keeps C10='Y'.
            If objInv.fun_jsonc0501(pub電子發票_Url_光貿, strAUTHORISATION_CODE, strMERCHANT_ID, dt1, myErrMsg) = False Then
                Err.Description = myErrMsg
                Err.Raise(1)
            End If

            AdoConn1.objCmd.Transaction.Commit()

            Return True

        Catch MyException As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, MyException, Err, "", False)
            Return False
        End Try
    End Function

    '****************************************************************************
    '    Mark儲值存入二聯發票,12.銷售單號
    '****************************************************************************
    Private Function funInvoiceX() As Boolean
        ' Voids locally only, with no remote call. It flags as voided every active header that has
        ' a C01='C' detail for str銷售單號, and it is used by open_2 in void mode.
        Try

            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

            '抓入要進行折讓單的 資料
            Dim strSQL As String = ""

            ' The UPDATE ... FROM join form updates the matching headers in one statement, and it
            ' affects zero rows, without error, if none match.
            strSQL = " update a Set a.C10='" & "N" & "',a.C13=" & Ft_getdate()
            strSQL &= String.Format(",C26={0}", SqlInsert(getDay_yyyy_MM_dd(), False))
            strSQL &= String.Format(",C27={0}", SqlInsert(getDay_yyyy_MM_dd_HH_mm_ss(), False))
            strSQL &= " from TBINVO a,TBINVOD b "
            strSQL &= " where a.A01=b.A01 and a.C10='Y' and b.C01='C' and a.C17=" & SqlInsert(str銷售單號, False) '只抓取銷貨
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            AdoConn1.objCmd.Transaction.Commit()
            Return True

        Catch MyException As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, MyException, Err, "", False)
            Return False
        End Try
    End Function

    '****************************************************************************
    '    mark列印消費者收據
    '****************************************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws the whole prepared prPrintStr from one point, 10 units in and 20 down, in 10-point
        ' PrintFont. HasMorePages is never set, so the output is a single page.
        Dim drawFont As New Font(PrintFont, 10)
        Dim drawBrush As New SolidBrush(Color.Black)
        Dim drawPoint As New PointF(10.0F, 20.0F)
        e.Graphics.DrawString(prPrintStr, drawFont, drawBrush, drawPoint)
    End Sub

    '開立發票(Refresh開立之多筆資料)
    Private Sub 整批作業ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the batch form modally with this form as its Owner, so the batch form can reach
        ' back to this one.
        Dim wform As New frmDSInvoiceBatch
        '以下傳入自己Form的結構
        wform.Owner = Me
        wform.Text = fw("整批作業")
        wform.ShowDialog()
    End Sub

    Private Sub 發票記錄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call prnInvoiceRec.ShowDialog()
    End Sub

    '發票機設定 20121224 測試不要設定也可以列印
    Private Sub 發票機設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' After the settings dialog closes, the layout is rebuilt from PuC111 so that a changed
        ' invoice type takes effect at once.
        Dim wform As New frmDSInvoiceSet
        '以下傳入自己Form的結構
        wform.Owner = Me
        wform.Text = fw("發票設定")
        wform.ShowDialog()

        Call sub2or3_show(PuC111)
        wform.Close()
        wform.Dispose()
    End Sub

    ''' <summary>
    ''' Entry point for other code to re-apply the layout using the current global PuC111.
    ''' </summary>
    Public Sub sub2or3()
        sub2or3_show(PuC111)
    End Sub

    ''' <summary>
    ''' First hides the six type-specific controls, then turns some back on by type code. myDataFlag
    ''' "1" means issue mode and any other value means void mode. An unmatched code leaves those six
    ''' controls hidden and the captions unchanged.
    ''' </summary>
    Public Sub sub2or3_show(str1 As String)

        CheckBoxprnList.Visible = False
        CheckBoxMail.Visible = False
        LinkLabMail.Visible = False
        btnprn.Visible = False
        btn3IV_2.Visible = False
        btn3IV_3.Visible = False

        Select Case str1
            ' Type "C" shows both the C02 and C19 fields in either mode.
            Case "C" '20170713
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("確認開立")
                    Me.Text = fw("開立手開發票")
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢發票")
                End If
                Label1.Visible = True
                TxtC02.Visible = True
                LabelC19.Visible = True
                TxtC19.Visible = True
                Exit Sub
            ' Type "A" hides both the C02 and C19 fields.
            Case "A" '二聯發票
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("確認開立")
                    Me.Text = fw("開立二聯發票")
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢二聯發票")
                End If
                Label1.Visible = False
                TxtC02.Visible = False
                LabelC19.Visible = False
                TxtC19.Visible = False
                Exit Sub
            ' Type "B" shows the C02 field but hides the C19 field.
            Case "B" '三聯發票
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("確認開立")
                    Me.Text = fw("開立三聯發票")
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢三聯發票")
                End If
                Label1.Visible = True
                TxtC02.Visible = True
                LabelC19.Visible = False
                TxtC19.Visible = False
                Exit Sub
            ' "E" and "F" share one layout. Issue mode lines the checkboxes up under btn3IV and
            ' shows btn3IV_2, while void mode shows btnprn and the C19 field and moves the
            ' checkboxes to x = 280.
            Case "E", "F" '電子發票
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("開立電子發票")

                    btnprn.Visible = False
                    LabelC19.Visible = False
                    TxtC19.Visible = False

                    '20170609 拆分成各項
                    CheckBoxprnList.Left = btn3IV.Left
                    CheckBoxMail.Left = btn3IV.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15

                    btn3IV_2.Visible = True
                    btn3IV_3.Visible = False
                Else
                    btnprn.Visible = True
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢電子發票")
                    LabelC19.Visible = True
                    TxtC19.Visible = True

                    '20170609 拆分成各項
                    CheckBoxprnList.Left = 280
                    CheckBoxMail.Left = 280
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                End If

                Label1.Visible = True
                TxtC02.Visible = True
                CheckBoxprnList.Visible = True
                CheckBoxMail.Visible = True
                LinkLabMail.Visible = True
                ' The electronic layouts hide LabDayTime, txtC01 and txtC12, which the other cases
                ' leave as they are.
                LabDayTime.Visible = False
                txtC01.Visible = False
                txtC12.Visible = False
                Exit Sub
            ' Same as the "E"/"F" branch, except that CheckBoxprnList stays hidden in both modes.
            Case "H" '光貿電子發票
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("光貿開立電子發票")

                    btnprn.Visible = False
                    LabelC19.Visible = False
                    TxtC19.Visible = False

                    '20170609 拆分成各項
                    CheckBoxprnList.Left = btn3IV.Left
                    CheckBoxMail.Left = btn3IV.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15

                    btn3IV_2.Visible = True
                    btn3IV_3.Visible = False
                Else
                    btnprn.Visible = True
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("光貿作廢電子發票")
                    LabelC19.Visible = True
                    TxtC19.Visible = True

                    '20170609 拆分成各項
                    CheckBoxprnList.Left = 280
                    CheckBoxMail.Left = 280
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                End If

                Label1.Visible = True
                TxtC02.Visible = True
                CheckBoxprnList.Visible = False
                CheckBoxMail.Visible = True
                LinkLabMail.Visible = True
                LabDayTime.Visible = False
                txtC01.Visible = False
                txtC12.Visible = False

        End Select
    End Sub

    '開立二聯發票
    Private Sub open_2(Whid As String)
        ' An empty PuC74 stops issuing a two-part invoice before any other check runs.
        If PuC74.Trim = "" Then
            MsgBox_fw("未設定二聯發票機接孔，無法開立" & strNewLine2 &
                   "請至上方功能列【發票機設定】設定", vbOKOnly, "")
            Exit Sub
        End If

        '--取消if後面的Then的時候，會出現5個function.vb 的錯誤，200個錯誤
        If str銷售單號.Trim = "" Then Exit Sub '注意光貿是可以銷售單號是空白
        ' A zero total cannot be issued on the invoice printer; the label text is compared with 0
        ' after conversion.
        If lbltotal.Text.Trim = 0 Then '用發票機開發票：不能為0
            MsgBox_fw("銷售總額為0，無法開立", vbOKOnly, "")
            Exit Sub
        End If

        Dim int手開發票 As Integer = 0

        '-----------------------------------------
        If myDataFlag = "1" Then
            Dim mycheck As String = ""
            mycheck = funCheckInfo(Whid)
            If mycheck <> "" Then
                MsgBox_fw(mycheck, vbOKOnly, "")
                Exit Sub
            End If

            ' fun_PrnInvoice2 returns the number used for saving, and 0 ends the process without
            ' saving.
            int手開發票 = fun_PrnInvoice2(Me.str銷售單號.Trim, bPOS)
            If int手開發票 = 0 Then Exit Sub

            Dim myInvoiceNo As String = "" '2Mark傳出invoiceNo
            '20150702 拿掉803
            If funInvoice(int手開發票, myInvoiceType.二聯發票, myInvoiceNo, Whid) Then
                pub_tax_V(AdoConn1, myInvoiceNo, str銷售單號, "(儲值存入發票)銷售單號")
                GY = True
                Me.Close()
            End If
        Else

            If funInvoiceX() Then
                Dim myErrMsg As String = ""

                ' After the local void succeeds, fun_DelTBB012 is called with "V", the sale number
                ' and "A", and GY is set to False before closing. If the void fails, the form
                ' stays open.
                fun_DelTBB012(AdoConn1, "V", str銷售單號, "A", myErrMsg)
                GY = False
                MsgBox_fw("發票已作廢", vbOKOnly, "")
                Me.Close()
            End If
        End If
        '-----------------------------------------
    End Sub

    Private Sub 二聯發票教學ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Each help menu item only opens frmHelp at a fixed topic code.
        frmHelp.gHelp("2-08-2-2", "", "")
    End Sub

    Private Sub 三聯發票教學ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmHelp.gHelp("2-08-3-2", "", "")
    End Sub

    Private Sub 二聯發票設定ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmHelp.gHelp("2-08-2-1", "", "")
    End Sub

    Private Sub 三聯發票設定ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmHelp.gHelp("2-08-3-1", "", "")
    End Sub

    ''' <summary>
    ''' Recalculates the totals only while txtC03 is editable, using PuC20 as the tax rate. With 105
    ''' and rate 0.05, "A" (tax included) gives C06 = 100, C07 = 5 and a total of 105. Any other
    ''' choice adds the tax: 105 × 1.05 = 110.25 rounds to a total of 110, with C06 = 105 and C07 =
    ''' 5.
    ''' </summary>
    Private Sub ComboC164_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC164.SelectionChangeCommitted
        If txtC03.ReadOnly = False Then
            If ComboC164.SelectedValue = "A" Then '本銷售額內含營業稅
                lblC06.Text = FormatRound(RoundS(douSMoney / (1 + CDBL_X(PuC20)), 0), False, False)
                lblC07.Text = FormatRound(RoundS(douSMoney, 0) - RoundS(lblC06.Text, 0), False, False)
                lbltotal.Text = FormatRound(RoundS(douSMoney, 0), False, False)
            Else '空白、本銷售額須加計營業稅=>【實付總額】
                lbltotal.Text = FormatRound(RoundS(douSMoney * (1 + CDbl(PuC20)), 0), False, False)
                lblC06.Text = FormatRound(RoundS(douSMoney, 0), False, False)
                lblC07.Text = FormatRound(RoundS(lbltotal.Text, 0) - RoundS(lblC06.Text, 0), False, False)
            End If
        End If
        '20150330 access
        Dim strSQL As String
        Dim str0 As String = ""
        ' The choice is saved to TBA001WH for PuWarehouse only when it is non-empty and differs
        ' from PuC164, and the cached PuC164 is updated afterwards so the same value is not
        ' written again.
        If ComboC164.SelectedValue = Nothing Then
            str0 = ""
        Else
            str0 = ComboC164.SelectedValue.ToString.Trim
        End If
        If str0 = "" OrElse PuC164 = str0 Then Exit Sub
        strSQL = " Update TBA001WH Set "
        strSQL &= String.Format("C164={0}", SqlInsert(str0, False))
        strSQL &= " where A01='" & Replace(PuWarehouse, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = strSQL
        AdoConn1.objCmd.ExecuteNonQuery()
        PuC164 = str0
    End Sub

    ''' <summary>
    ''' Saves txtC310 to TBA001WHM when the mouse leaves the box, but only if the value is non-empty
    ''' and differs from PuC310. Clearing the box is therefore never saved.
    ''' </summary>
    Private Sub txtC310_MouseLeave(sender As Object, e As EventArgs) Handles txtC310.MouseLeave
        '20150330 access
        Dim strSQL As String
        Dim str0 As String = ""
        If txtC310.Text.Trim = "" Then
            str0 = ""
        Else
            str0 = txtC310.Text.Trim
        End If
        If str0 = "" OrElse PuC310 = str0 Then Exit Sub
        strSQL = " Update TBA001WHM Set "
        strSQL &= String.Format("C310={0}", SqlInsert(str0, False))
        strSQL &= " where A01='" & Replace(PuWarehouse, "'", "''") & "'"
        AdoConn1.objCmd.CommandText = strSQL
        AdoConn1.objCmd.ExecuteNonQuery()
        PuC310 = str0
    End Sub
End Class
