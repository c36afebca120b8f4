' Handles invoice actions for one sales order (str銷售單號) on the invoice form: collapsing the line
' items into one summary line and restoring them, manual invoice entry, cancelling a void,
' cancelling an issued invoice, and reprinting or re-mailing an electronic invoice. The grid's
' rows live in mydt1, and mydt2 holds a copy of the detail rows so they can be restored. The
' reprint path starts in btnprn_Click. It checks the TBINVO row and its carrier code, then picks a
' print routine by PuC111. That routine chooses between mailing and printing from CheckBoxMail and
' the printer type PuC276. Errors are raised through Err.Raise and reported from Err.Description.
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports MySharpZip.Zip

Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked

        ' The link does nothing unless myDataFlag is "1".
        If myDataFlag = "1" Then
            Dim bool As Boolean = False
            ' Works as a toggle: with no summary name yet, gHelp asks for one through InvoName;
            ' with a name already set, the name is cleared and the detail lines are restored
            ' below.
            If InvoName = "" Then
                frmDSInvoiceInput.gHelp(InvoName, bool, "B")
                If InvoName <> "" Then
                    TxtC04L.Text = InvoName
                Else
                    TxtC04L.Text = "明細"
                End If
            Else
                InvoName = ""
                TxtC04L.Text = "明細"
            End If
            If InvoName <> "" Then
                ' Copies the detail rows before mydt1 is cleared, so the restore branch can
                ' rebuild them later.
                mydt2 = mydt1.Copy
                mydt1.Clear()

                Dim int As Integer = 0
                Dim intF As Integer = 0
                Dim drA As DataRow = mydt1.NewRow
                Dim drB As DataRow = mydt1.NewRow


                ' Splits totals: rows with category D and code D1 go into intF, and all other rows
                ' go into int. For example, amounts 100 and 250 plus a D/D1 row of 60 give int=350
                ' and intF=60, which become one B summary row and one D1 row.
                For i As Integer = 0 To mydt2.Rows.Count - 1
                    If (mydt2.Rows(i)("項目類別代碼").Trim = "D" And mydt2.Rows(i)("項目代碼").Trim = "D1") Then
                        intF += mydt2.Rows(i)("金額")
                    Else
                        int += mydt2.Rows(i)("金額")
                    End If
                Next

                drA("銷售單號") = str銷售單號
                drA("項目類別代碼") = "B"
                drA("項目代碼") = ""

                drA("項目名稱") = InvoName
                drA("數量") = "1"
                drA("金額") = int
                mydt1.Rows.Add(drA)

                ' The D1 row is added only when its total is nonzero, so an order with no such
                ' charge ends up with just the summary row.
                If intF <> 0 Then
                    drB("銷售單號") = str銷售單號
                    drB("項目類別代碼") = "D"
                    drB("項目代碼") = "D1"
                    drB("項目名稱") = Fun_frmAuto.fw("運費")
                    drB("數量") = "1"
                    drB("金額") = intF
                    mydt1.Rows.Add(drB)
                End If
            Else
                ' Rebuilds mydt1 column by column from the saved copy; if mydt2 has no rows, mydt1
                ' is left as it is.
                If mydt2.Rows.Count <> 0 Then
                    mydt1.Clear()
                    For Each r As DataRow In mydt2.Rows
                        Dim dr1 As DataRow = mydt1.NewRow

                        dr1("銷售單號") = r("銷售單號")
                        dr1("項目類別代碼") = r("項目類別代碼")
                        dr1("項目代碼") = r("項目代碼")
                        dr1("項目名稱") = r("項目名稱")
                        dr1("數量") = r("數量")
                        dr1("金額") = r("金額")

                        mydt1.Rows.Add(dr1)
                    Next
                End If
            End If
            ' After either branch, resets column 3 of every grid row to the unlocked colour.
            For i As Integer = 0 To DataGridView1.RowCount - 1
                DataGridView1(3, i).Style.BackColor = UnLockColor
                DataGridView1(3, i).Style.SelectionBackColor = UnLockColor
            Next

        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick refreshes txtC12 with the current time; clicking txtC12 stops the timer so the
        ' shown value can be kept or edited.
        txtC12.Text = Ctime()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The first click only reveals the manual-entry fields and asks for input; the second
        ' click, with the fields visible, carries on to open_h.
        If TxtC19.Visible = False Then
            LabelC19.Visible = True
            TxtC19.Visible = True
            LabDayTime.Visible = True
            txtC01.Visible = True
            txtC12.Visible = True
            MsgBox_fw("請在上面輸入相關資料後，再按一次【手開】", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' Reads C43 of the order from TBB009; a null result becomes an empty string through the &
        ' "" concatenation.
        Dim sql As String = String.Format(" select C43 from TBB009 where A01={0}", SqlInsert(str銷售單號, False))
        Dim str As String = AdoConn1.GetData(AdoConn1, sql, False) & ""
        Call open_h(str)
    End Sub


    Private Sub 發票取消作廢ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 發票取消作廢ToolStripMenuItem.Click


        Dim MySql1 As String = ""

        MySql1 = " select a.C16 as 發票種類 from TBINVO a where a.C17={0}"
        MySql1 = String.Format(MySql1, SqlInsert(str銷售單號, False))
        ' Invoice type 5 is refused here; the message shown is the same one used for electronic
        ' invoices.
        If CDBL_X(Fun_GetData(AdoConn1, MySql1, False).ToString()) = 5 Then
            MsgBox_fw("電子發票不允許取消作廢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        MySql1 = " select count(*) from TBINVO  where C17={0}"
        MySql1 = String.Format(MySql1, SqlInsert(str銷售單號, False))

        ' Two or more TBINVO rows for the order mean an invoice was issued, voided and issued
        ' again, so this action is refused.
        If CDBL_X(AdoConn1.GetData(AdoConn1, MySql1, False)) >= 2 Then
            MsgBox_fw("開立過發票又作廢發票,又開立發票" & vbCrLf2 & "已無法使用使功能" & vbCrLf2 & "請開立發票即可。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        '判斷可不可以取消作廢
        Dim boo刪 As Boolean = False
        ' EZ_POWER reports through the ByRef boo刪 whether the user holds the delete right for
        ' function 1014; without it, the action stops.
        Call EZ_POWER("1014", True, True, boo刪, True, Nothing, Nothing, Nothing, Nothing, True)
        If boo刪 = False Then
            MsgBox_fw("必需擁有銷售單的刪除權，才能操作", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Try
            ' Only rows still marked N are switched to Y, so running this again changes nothing.
            ' Rows marked Y are the ones the reprint query below picks up.
            MySql1 = " update TBINVO Set C10='Y' where C10='N' and C17=" & SqlInsert(str銷售單號, False)
            AdoConn1.objCmd.CommandText = MySql1
            AdoConn1.objCmd.ExecuteNonQuery()
            MsgBox_fw("取消作廢成功", MsgBoxStyle.OkOnly, "")
            Me.Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub 發票取消開立ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 發票取消開立ToolStripMenuItem.Click

        Dim MySql1 As String = ""

        MySql1 = " select a.C16 as 發票種類 from TBINVO a where a.C17={0}"
        MySql1 = String.Format(MySql1, SqlInsert(str銷售單號, False))
        ' Uses the same type-5 and row-count checks as cancelling a void, but the messages point
        ' the user to voiding instead.
        Dim 發票種類 As String = Fun_GetData(AdoConn1, MySql1, False).ToString()
        If CDBL_X(發票種類) = 5 Then
            MsgBox_fw("電子發票不允許取消作廢", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        MySql1 = " select count(*) from TBINVO  where C17={0}"
        MySql1 = String.Format(MySql1, SqlInsert(str銷售單號, False))

        If CDBL_X(AdoConn1.GetData(AdoConn1, MySql1, False)) >= 2 Then
            MsgBox_fw("開立過發票又作廢發票,又開立發票" & vbCrLf2 & "已無法使用使功能" & vbCrLf2 & "請作廢此發票即可。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        '判斷可不可以取消作廢
        Dim boo刪 As Boolean = False
        Call EZ_POWER("1014", True, True, boo刪, True, Nothing, Nothing, Nothing, Nothing, True)
        If boo刪 = False Then
            MsgBox_fw("必需擁有銷售單的刪除權，才能操作", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' Gets the invoice key A01; the count check above leaves at most one TBINVO row for this
        ' order.
        MySql1 = " select A01 from TBINVO a where a.C17={0}"
        MySql1 = String.Format(MySql1, SqlInsert(str銷售單號, False))
        Dim str1 As String = Fun_GetData(AdoConn1, MySql1, False).ToString()
        Try


            ' Both deletes run in one transaction, so the detail and header rows are removed
            ' together or not at all. Detail rows in TBINVOD go first, then the TBINVO header.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            MySql1 = " Delete from TBINVOD where A01=" & SqlInsert(str1, False)
            AdoConn1.objCmd.CommandText = MySql1
            AdoConn1.objCmd.ExecuteNonQuery()

            MySql1 = " Delete from TBINVO where A01=" & SqlInsert(str1, False)
            AdoConn1.objCmd.CommandText = MySql1
            AdoConn1.objCmd.ExecuteNonQuery()

            AdoConn1.objCmd.Transaction.Commit()

            MsgBox_fw("取消開立成功", MsgBoxStyle.OkOnly, "")
            Me.Close()
        Catch ex As Exception

            ' Undoes any delete already run before the error is reported.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description

            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub txtC12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC12.Click
        Timer1.Enabled = False
    End Sub


#Region "EZ列印發票"


    ''' <summary>
    ''' Shared by three buttons and told apart by the sender's Tag: "A" and "C" print a copy, and
    ''' any other tag sends by mail.
    ''' </summary>
    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click, btnmail.Click, btnprn2.Click
        Dim errMsg As String = ""

        Dim str開立WH, str發票號碼 As String
        str開立WH = ""
        str發票號碼 = ""

        Dim MySql1 As String

        Dim tb1 As New DataTable
        Dim strC03 As String = ""
        If sender.Tag = "A" Or sender.Tag = "C" Then '收執聯補印 '三聯式補印(公司用)
            CheckBoxMail.Checked = False
            ' An invoice with a buyer tax ID in txtC03 also turns on the item-list printout.
            If txtC03.Text.Trim = "" Then
            Else
                CheckBoxprnList.Checked = True
            End If
        Else '寄信
            CheckBoxMail.Checked = True
        End If

        ' Shows the busy state; DoEvents lets the label paint before the long-running work starts.
        Call sub_FormLoadMose(True)
        lblmsg.Text = "電子發票補印中..."
        lblmsg.Visible = True
        System.Windows.Forms.Application.DoEvents()

        Try
            If CheckBoxMail.Checked = True Then
                '檢查開。補發資料
                If fun_chack_SalesOrder_InvMail(str銷售單號, errMsg) = False Then
                    Err.Description = fw(errMsg)
                    Err.Raise(1)
                End If
            End If

            ' Only valid invoices (C10='Y') with a detail row whose C01 is not 'C' count. The
            ' first row supplies the issue key C18, the invoice number C19 and the tax ID C03.
            MySql1 = " select a.* from TBINVO a,TBINVOD b "
            MySql1 += " where a.A01=b.A01 and a.C10='Y' "
            MySql1 += " and b.C01<>'C'"
            MySql1 &= " and a.C17=" & SqlInsert(str銷售單號, False)
            tb1 = AdoConn1.GetDataTable(AdoConn1, MySql1, errMsg)

            If tb1.Rows.Count <= 0 Then
                Err.Description = "發票資料已作廢."
                Err.Raise(1)
            Else
                str開立WH = Trim(tb1.Rows(0)("C18"))
                str發票號碼 = Trim(tb1.Rows(0)("C19"))

                strC03 = tb1.Rows(0)("C03") & ""
                ' Carrier code C11 decides whether a copy is possible: under PuC111 "H", codes 3
                ' to 6 are refused, while other settings refuse only 4 to 6, so paper code 3
                ' passes.
                Select Case PuC111
                    Case "H"
                        '光貿不會有手開發票
                        Dim c11 As String = Trim(tb1.Rows(0)("C11")) '發票載具
                        Select Case c11 '0 系統寄出、1列印領獎聯、2回傳領獎、3紙本、  紙本手開、4 MOIT發票載具編號、5 MOEA發票載具編號、6 自然人憑證編號
                            Case "4", "5", "6", "3"
                                Err.Description = "載具開立發票" & vbCrLf2 & "無法補印或補寄."
                                Err.Raise(1)
                        End Select
                    Case Else
                        Dim c11 As String = Trim(tb1.Rows(0)("C11")) '發票載具
                        Select Case c11 '0 系統寄出、1列印領獎聯、2回傳領獎、3紙本、  紙本手開、4 MOIT發票載具編號、5 MOEA發票載具編號、6 自然人憑證編號
                            Case "4", "5", "6"
                                Err.Description = "載具開立發票" & vbCrLf2 & "無法補印或補寄."
                                Err.Raise(1)
                        End Select
                End Select


            End If

            '檢查種類
            Select Case PuC111
                ' PuC111 picks the e-invoice route; any value other than F, E or H means
                ' electronic invoicing is not set up.
                Case "F", "E"
                    If prn_EZ補寄_補印副本_紙本列印(str開立WH, str發票號碼, strC03, sender.Tag, errMsg) = False Then
                        Err.Description = errMsg
                        Err.Raise(1)
                    End If

                Case "H" '光貿獨立主機
                    ' On the H route, PuC279 "A" always includes the item list, overriding the
                    ' checkbox set earlier.
                    If PuC279 = "A" Then
                        CheckBoxprnList.Checked = True
                    Else
                        CheckBoxprnList.Checked = False
                    End If

                    If prn_光貿補寄_補印副本_紙本列印(str開立WH, str發票號碼, strC03, sender.Tag, errMsg) = False Then
                        Err.Description = errMsg
                        Err.Raise(1)
                    End If
                Case Else
                    Err.Description = "非設置電子發票" & vbCrLf2 & "無法使用此功能!!"
                    Err.Raise(1)
            End Select

            ' GY is set to True only after the print or mail succeeds, just before the form
            ' closes.
            GY = True
            Me.Close()

        Catch ex As Exception
            ' Err.Raise set Err.Description before throwing, so the message shown is the one
            ' prepared above; Finally then restores the cursor and hides the label on every path.
            MsgBox(Err.Description)
            Exit Sub
        Finally
            Call sub_FormLoadMose(False)
            lblmsg.Visible = False
            System.Windows.Forms.Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True on success; on failure, returns False and sets referrmsg to the error text.
    ''' Checkbox states chosen by the caller decide between mailing and printing.
    ''' </summary>
    Private Function prn_EZ補寄_補印副本_紙本列印(ByVal str開立WH As String, ByVal str發票號碼 As String, ByVal str發票統編 As String, ByVal senderTag As String, ByRef referrmsg As String) As Boolean
        referrmsg = ""

        Dim errMsg As String = ""


        Try

            '檢查資料有沒有正常
            If funCheckInfo_電子發票(str開立WH, errMsg, CheckBoxMail.Checked) = False Then
                Err.Description = errMsg
                Err.Raise(1)
            End If

            ' An empty invoice number means the invoice was not issued electronically, and the
            ' Else branch raises a message matched to mail or print.
            If str發票號碼.Trim <> "" Then

                Dim boolprnList As Boolean = False
                If CheckBoxprnList.Checked = True Then
                    boolprnList = True
                End If

                If CheckBoxMail.Checked = True Then
                    Dim IsB2C As Boolean = False
                    ' A blank buyer tax ID marks the invoice as B2C for the PDF build.
                    If str發票統編.Trim = "" Then
                        IsB2C = True
                    End If
                    Dim pdfType As Integer = 5 '電子發票圖檔格式-(表單編號10006)      '1->空白, 2->PDF, 3->png, 4->png+ZIP, 5->None 即不寄
                    ' The format read from settings replaces the default of 5, so the default
                    ' applies only if that call is skipped.
                    pdfType = fun_電子發票mail格式()
                    ' When the PDF build fails, it is tried a second time; a second failure raises
                    ' a message asking the user to send again.
                    If fun_create_電子發票Pdf(False, str發票號碼, str開立WH, pdfType, boolprnList, IsB2C, str銷售單號, errMsg) = True Then '補寄不需要重新開票
                        If fun_SalesMail(str銷售單號, str發票號碼, errMsg) = False Then
                            Err.Description = errMsg
                            Err.Raise(1)
                        End If
                    Else
                        '重新在呼叫一次
                        If fun_create_電子發票Pdf(False, str發票號碼, str開立WH, pdfType, boolprnList, IsB2C, str銷售單號, errMsg) = False Then '補寄不需要重新開票
                            Err.Description = "寄送發票異常" & vbCrLf2 & "請在執行補寄一次."
                            Err.Raise(1)
                        End If
                    End If
                Else
                    '檢查樂點機印表機
                    Dim pageIndex As String
                    Dim fINt As Boolean = False

                    ' Looks for the configured e-invoice printer PuC285 among the installed
                    ' printers, matching names with spaces trimmed and case ignored.
                    For Each pageIndex In PrinterSettings.InstalledPrinters
                        If Trim(PuC285).ToUpper = Trim(pageIndex).ToUpper Then
                            fINt = True
                            Exit For
                        End If
                    Next

                    If fINt = False Then
                        Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & _
                                fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                        Err.Raise(1)
                    End If

                    '檢查是補印還是列印 senderTag
                    If senderTag = "C" Then '手開
                        Select Case PuC276
                            Case "D"
                                If fun_prn電子發票_USBPOS(str發票號碼, str開立WH, 1, boolprnList, str銷售單號, errMsg) = False Then
                                    Err.Description = errMsg
                                    Err.Raise(1)
                                End If
                            Case "B", "C", "Z"

                                '判斷紙捲
                                Dim cutMode As Integer = 4
                                Select Case PuC324
                                    Case "A"
                                        cutMode = 2
                                    Case "C"
                                        cutMode = 3
                                    Case Else
                                        cutMode = 4
                                End Select

                                If fun_prn電子發票(False, str發票號碼, str開立WH, cutMode, boolprnList, str銷售單號, errMsg) = False Then
                                    Err.Description = "列印發票異常,請在列印一次."
                                    Err.Raise(1)
                                End If
                            ' Any other printer type prints nothing, and the function still
                            ' returns True.
                            Case Else
                        End Select
                    Else
                        ' Other tags reprint: a "D" printer gets mode 2, and B/C/Z printers get
                        ' fixed mode 5.
                        Select Case PuC276
                            Case "D"
                                If fun_prn電子發票_USBPOS(str發票號碼, str開立WH, 2, boolprnList, str銷售單號, errMsg) = False Then
                                    Err.Description = errMsg
                                    Err.Raise(1)
                                End If
                            Case "B", "C", "Z"
                                If fun_prn電子發票(False, str發票號碼, str開立WH, 5, boolprnList, str銷售單號, errMsg) = False Then
                                    Err.Description = "列印發票異常,請在補印一次."
                                    Err.Raise(1)
                                End If
                            Case Else
                        End Select
                    End If

                End If
            Else
                If CheckBoxMail.Checked = True Then
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補寄"
                Else
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補印"
                End If

                Err.Raise(1)
            End If

        Catch ex As Exception
            ' The message set before Err.Raise goes back to the caller through referrmsg.
            referrmsg = Err.Description
            Return False
        End Try

        Return True
    End Function

#End Region

End Class
