' Issues invoices in a batch for the rows ticked in DataGridView1, then prints or mails them.
' btnPrn_Click first gathers the distinct WHID values of ticked rows in mydt into mydtWH. It then
' dispatches on PuC111 to a printing routine and finally clears the shared batch state
' (first_saleno, open_one, money_1 to money_3). subInvoice_h and subInvoice_電子 share one pattern:
' count ticked rows, confirm, issue each ticked row in grid order, then refresh through
' Button3_Click and report how many succeeded. subInvoice_電子 also validates emails and totals up
' front, resolves a carrier value when a carrier flag is passed, and prints the collected invoices
' together after the loop.
Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are column indices into DataGridView1 rows. GK2 decides whether an invoice carries
    ''' detail, GC04 must be non-empty for the email path, and GWHID supplies the WHID passed to
    ''' invoicing.
    ''' </summary>
    Private Const GK2 As Integer = 15
    Private Const GC04 As Integer = 19
    Private Const GWHID As Integer = 22

    Private Sub btnPrn_Click(sender As Object, e As EventArgs) Handles btnPrn.Click
        Try
            ' mydtWH is rebuilt so it holds only WHIDs of the current selection; e.g. ticked rows
            ' with WHID A, B, A leave two rows, A and B, because the filter lookup finds A already
            ' present the third time.
            mydtWH.Clear()
            For X As Integer = 0 To mydt.Rows.Count - 1
                ' Column 0 of mydt is the tick flag and is used directly as a Boolean condition.
                If mydt.Rows(X).Item(0) Then
                    mydtWH.DefaultView.RowFilter = " WHID='" & mydt.Rows(X)("WHID") & "'"
                    If mydtWH.DefaultView.Count <= 0 Then
                        Dim myrow As DataRow
                        myrow = mydtWH.NewRow
                        myrow.Item("WHID") = Trim(mydt.Rows(X).Item("WHID") & "")
                        mydtWH.Rows.Add(myrow)
                    End If
                End If
            Next

            ' PuC111 selects the printing routine; any other value prints nothing but still runs
            ' the reset below.
            Select Case PuC111
                Case "A"
                    open_2()
                Case "B"
                    open_3()
                Case "C"
                    open_h()
                Case "F", "E", "H"
                    Try
                        ' Buttons are disabled and both grids hidden so a second run cannot start
                        ' or the selection change while issuing runs; DoEvents lets the form
                        ' repaint in that state first.
                        btnPrn.Enabled = False
                        btnPrnVIP.Enabled = False
                        btnPrnIp.Enabled = False
                        Cancel.Enabled = False
                        Button3.Enabled = False
                        DataGridView1.Visible = False
                        DataGridView2.Visible = False
                        Application.DoEvents()
                        ' "H" takes the 光貿 variant, while E and F share open_電子; both are called
                        ' with both carrier flags False.
                        If PuC111 = "H" Then
                            open_電子_光貿(False, False)
                        Else
                            open_電子(False, False)
                        End If

                    Catch ex As Exception

                    Finally
                        ' The Finally block restores the controls whether the call succeeded or
                        ' threw, so the form is not left locked.
                        DataGridView1.Visible = True
                        DataGridView2.Visible = True
                        btnPrn.Enabled = True
                        btnPrnVIP.Enabled = True
                        btnPrnIp.Enabled = True
                        Cancel.Enabled = True
                        Button3.Enabled = True
                        Application.DoEvents()
                    End Try
            End Select
            ' The invoicing routines capture first_saleno only when it is empty and use open_one
            ' to override their counts, so leaving these set would carry one batch's values into
            ' the next.
            first_saleno = ""
            LinkLabel1.Visible = False
            open_one = False
            money_1 = 0
            money_2 = 0
            money_3 = 0
            ' When opened from frmCustOrderIn2 and mydt has no rows left, the form closes itself
            ' after printing.
            If my_來源frmName.ToLower = "frmCustOrderIn2".ToLower Then
                If mydt.Rows.Count <= 0 Then
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub subInvoice_h()
        Dim ok As Boolean = False
        Dim i, t1 As Integer
        Dim X As Integer
        i = 0
        ' The first pass only counts ticked rows, so the prompt can quote a number and an empty
        ' selection exits early with a notice.
        For X = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(X).Cells(0).Value Then i = i + 1
        Next
        If i > 0 Then
            If ok Then
            Else
                ' With open_one set the prompt reports 1 however many rows are ticked; the same
                ' override is applied to the success count at the end.
                If open_one Then
                    i = 1
                End If
                ' The dialog result goes through CStr and CDbl before the vbYes comparison; any
                ' answer other than Yes aborts before anything is issued.
                If CDbl(CStr(MsgBox_fw("此次共開立" & i & "張發票，是否確定開立？", MsgBoxStyle.YesNo, PuMsgHand))) <> vbYes Then Exit Sub
            End If
        Else
            MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Try
            TL1.Visible = True
            TL1.Refresh()
            ' X serves both as the progress counter on TL1 and as the row index handed to
            ' funInvoice.
            For X = 0 To DataGridView1.Rows.Count - 1
                TL1.Text = fw("處理中..." & CStr(X + 1))
                TL1.Refresh()
                If DataGridView1.Rows(X).Cells(0).Value Then
                    ' first_saleno keeps the column 1 sale number of the first ticked row
                    ' processed and stays set until btnPrn_Click clears it.
                    If first_saleno = "" Then
                        first_saleno = DataGridView1.Rows(X).Cells(1).Value.ToString.Trim
                    End If
                    Dim xx As Integer
                    xx = 0
                    ' xx starts at 0 for every row; t1 counts only calls returning True, so a row
                    ' where funInvoice fails is skipped without ending the loop.
                    If funInvoice(Trim(DataGridView1.Rows(X).Cells(1).Value), Trim(DataGridView1.Rows(X).Cells(GWHID).Value), xx, X, 0) Then
                        ok = True
                        t1 = t1 + 1
                    End If
                End If
            Next
        Catch ex As Exception
            Err.Description = Err.Description
            ' An exception ends the loop at that row, but invoices already issued keep ok True, so
            ' the refresh and message below still run with the partial count.
            ShowMsg(Me, ex, Err, "", False)
        End Try

        TL1.Text = fw("處理中...")
        TL1.Visible = False
        TL1.Refresh()
        If ok Then
            If open_one Then
                t1 = 1
            End If
            ' Button3_Click is invoked directly to refresh after issuing, before the count is
            ' shown and CheckBox2 is cleared.
            Button3_Click(Button3, System.EventArgs.Empty)
            MsgBox_fw("已成功開立" & t1 & "張發票 ", MsgBoxStyle.OkOnly, "")
            CheckBox2.Checked = False
        End If
    End Sub

    Private Sub subInvoice_電子(ByVal byle會員載具 As Boolean, ByVal byle手機載具 As Boolean)
        Dim ok As Boolean = False
        Dim i, t1 As Integer
        Dim X As Integer
        Dim E2 As String = ""
        i = 0
        For X = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(X).Cells(0).Value Then i = i + 1
        Next
        If i > 0 Then
            If ok Then
            Else
                If open_one Then
                    i = 1
                End If
                If CDbl(CStr(MsgBox_fw("此次共開立" & i & "張發票，是否確定開立？", MsgBoxStyle.YesNo, PuMsgHand))) <> vbYes Then Exit Sub
            End If
        Else
            MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim eMail, My_StrX As String
        eMail = ""
        My_StrX = ""
        ' This pass checks every row before anything is issued: rows ticked, flagged in ck3 and
        ' with a non-empty GC04 need a GEmail that passes fun_chack_InvMail, and each ticked row
        ' needs a non-zero Ctotal. Failing sale numbers are collected so all problems show at
        ' once.
        For X = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(X).Cells("ck3").Value And DataGridView1.Rows(X).Cells(0).Value And Trim(DataGridView1.Rows(X).Cells(GC04).Value & "") <> "" Then
                If Trim(DataGridView1.Rows(X).Cells(GEmail).Value & "") <> "" Then
                    If Not fun_chack_InvMail(Trim(DataGridView1.Rows(X).Cells(GEmail).Value & ""), E2) Then
                        eMail = eMail & DataGridView1.Rows(X).Cells(1).Value & vbCrLf
                    End If
                Else
                    eMail = eMail & DataGridView1.Rows(X).Cells(1).Value & vbCrLf
                End If
            End If
            If DataGridView1.Rows(X).Cells(0).Value Then
                If CDBL_X(DataGridView1.Rows(X).Cells("Ctotal").Value) = 0 Then
                    My_StrX = My_StrX & "銷售單號:" & Trim(DataGridView1.Rows(X).Cells(1).Value) & ",銷售總額為0，無法開立" & vbCrLf
                End If
            End If
        Next
        ' Bad emails block issuing only when neither carrier flag is set, since the carrier paths
        ' never mail; a zero total always blocks.
        If byle會員載具 = False And byle手機載具 = False Then
            If eMail.Trim <> "" Then
                eMail = "勾選eMail寄送客戶,【顧客Email】必須正確" & vbCrLf2 & "請先修正下列【銷售單據】顧客Email" & vbCrLf2 & eMail
                MsgBox_fw(eMail, MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If
        If My_StrX.Trim <> "" Then
            MsgBox_fw(My_StrX, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Try
            TL1.Visible = True
            TL1.Refresh()
            ' mydtWH is cleared again so it ends up listing only WHIDs of invoices issued and
            ' queued for printing.
            mydtWH.Clear()
            Dim mydt手機號碼, mydt電子發票載具 As DataTable
            ' mydt手機號碼 is the three-column list handed to fun_prn整批電子發票; mydt電子發票載具 repeats those
            ' values plus orderID and WHID, which the per-invoice printer reads.
            mydt手機號碼 = New DataTable
            mydt手機號碼.Columns.Add("InvoiceNumber", GetType(String))
            mydt手機號碼.Columns.Add("Detail", GetType(String))
            mydt手機號碼.Columns.Add("footerText", GetType(String))
            mydt電子發票載具 = New DataTable
            mydt電子發票載具.Columns.Add("InvoiceNumber", GetType(String))
            mydt電子發票載具.Columns.Add("Detail", GetType(String))
            mydt電子發票載具.Columns.Add("footerText", GetType(String))
            mydt電子發票載具.Columns.Add("orderID", GetType(String))
            mydt電子發票載具.Columns.Add("WHID", GetType(String))
            mydt電子發票載具.Clear()
            Dim mywhid, 銷售單號 As String
            mywhid = ""
            ' str開立方式 and 銷售單號 stay empty when neither carrier flag is set, so funInvoice_電子發票
            ' then gets empty method and carrier values.
            Dim str開立方式 As String = ""
            銷售單號 = ""
            For X = 0 To DataGridView1.Rows.Count - 1
                TL1.Text = fw("處理中..." & CStr(X + 1))
                TL1.Refresh()
                If DataGridView1.Rows(X).Cells(0).Value Then
                    If first_saleno = "" Then
                        first_saleno = DataGridView1.Rows(X).Cells(1).Value.ToString.Trim
                    End If
                    '會員載具
                    If byle會員載具 Then
                        Dim 身分證字號, 手機號碼 As String
                        身分證字號 = ""
                        手機號碼 = ""
                        ' With open_one the lookup runs once, against first_saleno, and its result
                        ' in 銷售單號 is reused for later rows; otherwise each row's own sale number
                        ' is looked up.
                        If open_one Then
                            If 銷售單號.Trim = "" Then
                                ' A failed lookup raises an error that jumps to the Catch below,
                                ' so the remaining rows are not issued and the user is told to
                                ' reselect and rerun.
                                If pub_ck_銷售會員載具(Fun_Days.AdoConn1, first_saleno, 身分證字號, 手機號碼, E2) = False Then
                                    Err.Description = E2 & vbCrLf2 & "剩下發票自動停止產生." & vbCrLf2 & "請重新勾選,在執行整批開立."
                                    Err.Raise(1)
                                End If
                                銷售單號 = Trim(手機號碼)
                            End If
                            ' The member-carrier branch passes method "6" and, as the carrier
                            ' value, the 手機號碼 returned by the lookup.
                            str開立方式 = "6"
                        Else
                            If pub_ck_銷售會員載具(Fun_Days.AdoConn1, DataGridView1.Rows(X).Cells(1).Value.ToString.Trim, 身分證字號, 手機號碼, E2) = False Then
                                Err.Description = E2 & vbCrLf2 & "剩下發票自動停止產生." & vbCrLf2 & "請重新勾選,在執行整批開立."
                                Err.Raise(1)
                            End If
                            str開立方式 = "6"
                            銷售單號 = Trim(手機號碼)
                        End If
                    ElseIf byle手機載具 Then
                        '手機載具
                        Dim ls磁條卡號 As String = ""
                        Dim ls手機號碼, ls二聯式 As String
                        ls手機號碼 = ""
                        ls二聯式 = ""
                        ' The mobile-carrier branch mirrors the member one but passes method "3"
                        ' and the ls二聯式 value from pub_ck_銷售手機載具.
                        If open_one Then
                            If 銷售單號.Trim = "" Then
                                If pub_ck_銷售手機載具(Fun_Days.AdoConn1, first_saleno, ls磁條卡號, ls手機號碼, ls二聯式, E2) = False Then
                                    Err.Description = E2 & vbCrLf2 & "剩下發票自動停止產生." & vbCrLf2 & "請重新勾選,在執行整批開立."
                                    Err.Raise(1)
                                End If
                                銷售單號 = ls二聯式
                            End If
                            str開立方式 = "3"
                        Else
                            If pub_ck_銷售手機載具(Fun_Days.AdoConn1, DataGridView1.Rows(X).Cells(1).Value.ToString.Trim, ls磁條卡號, ls手機號碼, ls二聯式, E2) = False Then
                                Err.Description = E2 & vbCrLf2 & "剩下發票自動停止產生." & vbCrLf2 & "請重新勾選,在執行整批開立."
                                Err.Raise(1)
                            End If
                            str開立方式 = "3"
                            銷售單號 = ls二聯式
                        End If

                    End If
                    Dim xx As Integer
                    Dim ls發票號碼, ls銷售單號 As String
                    Dim isWrong As Boolean
                    xx = 0
                    ls發票號碼 = ""
                    ' ls銷售單號 keeps the row's own sale number, because 銷售單號 may now hold a carrier
                    ' value instead.
                    ls銷售單號 = If(DataGridView1.Rows(X).Cells(1).Value.ToString.Trim, "")

                    isWrong = False
                    ' Passes mode 5 with the method and carrier value; ls發票號碼 and isWrong are read
                    ' afterwards as the call's results.
                    If funInvoice_電子發票(Trim(DataGridView1.Rows(X).Cells(1).Value), Trim(DataGridView1.Rows(X).Cells(GWHID).Value), xx, X, 5, ls發票號碼, isWrong, str開立方式, 銷售單號) Then
                        mywhid = Trim(DataGridView1.Rows(X).Cells(GWHID).Value)
                        ok = True
                        t1 = t1 + 1
                        ' Carrier invoices are neither mailed nor queued for printing.
                        If byle會員載具 = False And byle手機載具 = False Then
                            ' Cell 16 ticked with a non-empty GC04 sends the invoice as an emailed
                            ' PDF; otherwise it is queued for printing.
                            If DataGridView1.Rows(X).Cells(16).Value And Trim(DataGridView1.Rows(X).Cells(GC04).Value & "") <> "" Then
                                Dim E_invoice, EmailWhenAmount As Boolean
                                E_invoice = False
                                ' E_invoice follows the GK2 cell, and EmailWhenAmount is True only
                                ' when GC43 is blank.
                                If DataGridView1.Rows(X).Cells(GK2).Value Then E_invoice = True
                                EmailWhenAmount = False
                                If Trim(DataGridView1.Rows(X).Cells(GC43).Value) = "" Then EmailWhenAmount = True
                                Dim my_電子發票Mail格式 As Integer
                                my_電子發票Mail格式 = fun_電子發票mail格式()
                                If Not fun_create_電子發票Pdf(False, ls發票號碼, CStr(mywhid), CStr(my_電子發票Mail格式), E_invoice, EmailWhenAmount, ls銷售單號, E2) Then
                                    ' The PDF step runs after funInvoice_電子發票 succeeded, so the
                                    ' message tells the user the invoice exists and only needs
                                    ' resending; raising here stops the rest of the batch.
                                    Err.Description = "銷售單號:" & ls銷售單號 & vbCrLf2 & "發票已開立成功!!發票號碼:" & ls發票號碼 & vbCrLf2 & "寄送發票異常,請補寄即可." & vbCrLf2 & "剩下發票自動停止產生." & vbCrLf2 & "請重新勾選,在執行整批開立."
                                    Err.Raise(1)
                                End If
                                If Not fun_SalesMail(ls銷售單號, ls發票號碼, E2) Then
                                    Err.Description = E2
                                    Err.Raise(1)
                                End If

                            Else
                                ' The WHID enters mydtWH only once, using the same
                                ' filter-as-lookup as btnPrn_Click.
                                mydtWH.DefaultView.RowFilter = " WHID='" & Trim(DataGridView1.Rows(X).Cells(GWHID).Value) & "'"
                                If mydtWH.DefaultView.Count <= 0 Then
                                    Dim myrowWH As DataRow
                                    myrowWH = mydtWH.NewRow
                                    myrowWH.Item("WHID") = Trim(mydt.Rows(X).Item("WHID") & "")
                                    mydtWH.Rows.Add(myrowWH)
                                End If
                                Dim myrow, myrow1 As DataRow
                                myrow = mydt手機號碼.NewRow
                                myrow.Item("InvoiceNumber") = ls發票號碼
                                ' Detail is "true" when GK2 is ticked or GC43 is non-empty; with
                                ' GK2 unticked and GC43 blank it gets the other value. Both tables
                                ' receive the same Detail and footer.
                                If DataGridView1.Rows(X).Cells(GK2).Value Then
                                    myrow.Item("Detail") = "true"
                                Else
                                    If Trim(DataGridView1.Rows(X).Cells(GC43).Value) <> "" Then
                                        myrow.Item("Detail") = "true"
                                    Else
                                        myrow.Item("Detail") = "flase"
                                    End If
                                End If
                                ' The footer is the row's sale number prefixed with "銷:".
                                myrow.Item("footerText") = "銷:" & ls銷售單號.Trim
                                mydt手機號碼.Rows.Add(myrow)

                                myrow1 = mydt電子發票載具.NewRow
                                myrow1.Item("InvoiceNumber") = ls發票號碼
                                If DataGridView1.Rows(X).Cells(GK2).Value Then
                                    myrow1.Item("Detail") = "true"
                                Else
                                    If Trim(DataGridView1.Rows(X).Cells(GC43).Value) <> "" Then
                                        myrow1.Item("Detail") = "true"
                                    Else
                                        myrow1.Item("Detail") = "flase"
                                    End If
                                End If
                                myrow1.Item("footerText") = "銷:" & ls銷售單號.Trim
                                myrow1.Item("orderID") = ls銷售單號.Trim
                                myrow1.Item("WHID") = Trim(DataGridView1.Rows(X).Cells(GWHID).Value)
                                mydt電子發票載具.Rows.Add(myrow1)
                            End If
                        End If
                    Else
                        ' A failed issue stops the batch only when isWrong comes back True;
                        ' otherwise that row is skipped and the next is tried.
                        If isWrong = True Then Exit For
                    End If
                End If
            Next
            '一次印出全部發票
            If mydt手機號碼.Rows.Count > 0 And mydtWH.Rows.Count > 0 Then
                ' PuC276 picks the printer path; values other than D, B, C or Z print nothing.
                Select Case PuC276
                    Case "D"

                        ' Path D prints each queued invoice separately, turning the stored "true"
                        ' text back into a Boolean and pausing 200 ms between invoices.
                        For a1 As Integer = 0 To mydt電子發票載具.Rows.Count - 1
                            Dim my發票號碼, my廠商, my銷售單號 As String
                            Dim isDetail As Boolean
                            my發票號碼 = Trim(mydt電子發票載具.Rows(a1)("InvoiceNumber"))
                            my廠商 = Trim(mydt電子發票載具.Rows(a1)("WHID"))
                            my銷售單號 = Trim(mydt電子發票載具.Rows(a1)("orderID"))
                            If Trim(mydt電子發票載具.Rows(a1)("Detail")).ToLower = "true".ToLower Then
                                isDetail = True
                            Else
                                isDetail = False
                            End If
                            If Not fun_prn電子發票_USBPOS(my發票號碼, my廠商, 1, isDetail, my銷售單號, E2) Then
                                Err.Description = E2
                                Err.Raise(1)
                            End If
                            Threading.Thread.Sleep(200)
                        Next

                    Case "B", "C", "Z"
                        ' B, C and Z send the whole list in one call with mywhid, which holds the
                        ' WHID of the last successfully issued row.
                        If Not fun_prn整批電子發票(mydt手機號碼, mywhid, E2) Then
                            Err.Description = E2
                            Err.Raise(1)
                        End If
                End Select

            End If
        Catch ex As Exception
            Err.Description = Err.Description
            ' As in subInvoice_h, an error leaves earlier invoices issued and still reaches the
            ' refresh and count below.
            ShowMsg(Me, ex, Err, "", False)
        End Try

        TL1.Text = fw("處理中...")
        TL1.Visible = False
        TL1.Refresh()

        If ok Then
            If open_one Then
                t1 = 1
            End If
            Button3_Click(Button3, System.EventArgs.Empty)
            MsgBox_fw("已成功開立" & t1 & "張發票 ", MsgBoxStyle.OkOnly, "")
            CheckBox2.Checked = False
        End If
    End Sub

End Class
