' Runs the screen of sales returns, with header rows in mydt1 behind myRS and the lines of the
' shown return in mydt3 behind DataGridView2. myDataFlag holds the mode: 0 browsing, 1 adding, 2
' editing. Most input handlers do nothing at 0. Moving, cancelling, deleting and searching all end
' in subShowData, which redraws the header and lines of myRS's current row. Changes to lines, tax
' and payment boxes call SamMoney, and its flags decide which totals are recomputed. Deleting
' reverses the return's postings and removes its rows inside one transaction on AdoConn1, rolling
' back on any failure.
Partial Public Class frmReturnSale

    ' Screen handlers as frmDailySale/frmQuotation/frmCustOrder have them for the same controls; the record cycle on TBB009R/TBB011R.

    ''' <summary>The returns of the store and warehouse; gHelp's sale shows its latest return (or starts one on it), gHelpinC33 starts a
    ''' return on its sale, gHelpInA01/gHelp1InA01 show their return.</summary>
    Private Sub frmReturnSale_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' title1 is kept for later use as the title of the InputBox prompts for a sale number and
        ' for the note.
        title1 = fw("銷貨退回")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        ' Matched by the call with False in Finally, so the loading state is turned off even when
        ' loading throws.
        Fun_Days.sub_FormLoadMose(True)
        Try
            EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, cmdPrint)
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ' The warehouse must be chosen before the staff list on the next line, because
            ' funEmpSql is given ComboC43.
            ComboA02.SelectedValue = "A" : ComboC43.SelectedValue = PuWarehouse
            ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Called directly so CheckBox2's Tag and Text are set at start; the event does not
            ' fire while the checked state is unchanged.
            CheckBox2_CheckedChanged(CheckBox2, EventArgs.Empty)
            ' The return to show is my單號indata first, then my單號indata2.
            Dim A01 As String = If(my單號indata.Trim <> "", my單號indata.Trim, my單號indata2.Trim)
            ' With no return number but a sale number, the return with the highest A01 for that
            ' sale is shown. max compares the numbers as strings.
            If A01 = "" AndAlso PriByByDailySaleID.Trim <> "" Then A01 = SqlP_Get(AdoConn1, "select max(A01) from TBB009R where C33=?", PriByByDailySaleID.Trim).Trim
            ' A02 is looked up so the load query can select on both key parts. An empty A01 leaves
            ' A02 empty.
            Dim A02 As String = If(A01 = "", "", SqlP_Get(AdoConn1, "select A02 from TBB009R where A01=?", A01).Trim)
            mycnStr = fun_FormSQL_formLoad(Me, A01, A02, False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' A01 and A02 together key mydt1, matching the two columns the delete uses. Setting
            ' the key throws if the loaded rows repeat a pair.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The last row of mydt1, in the order the query returned them, is shown first.
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True)
            Locks()
            SetButtons2(True, True)
            ' Set only after the display and lock steps, so the form ends in browse mode.
            myDataFlag = 0
            ' PriByByDailySaleID_indata always starts a new return. PriByByDailySaleID starts one
            ' only when no existing return was found, so a sale that already has a return opens
            ' that return instead.
            Dim sale As String = If(PriByByDailySaleID_indata.Trim <> "", PriByByDailySaleID_indata.Trim, If(A01 = "", PriByByDailySaleID.Trim, ""))
            If sale <> "" Then
                ' cmdAdd_Click blanks the header and mydt3 first, so the sale number is filled in
                ' after it. TxtEnter_add then loads that sale's customer and lines.
                cmdAdd_Click(cmdAdd, EventArgs.Empty)
                TxtC33.Text = sale
                TxtEnter_add()
            ElseIf myRS.Count = 0 Then
                ' No records at all: a message label is shown until TimerMSG3 fires and hides it.
                Labelmsg3.Visible = True : TimerMSG3.Enabled = True
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' Any failure while loading closes the form instead of leaving it half filled.
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub frmReturnSale_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' CheckBox1 changes the shared PuC21, so the value saved in O_PUC21 is put back when the
        ' form closes.
        PuC21 = O_PUC21
        mydt1.Dispose() : mydt3.Dispose()
    End Sub

    Private Sub frmReturnSale_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Resizing is skipped while minimized, so the layout is not recomputed against the
        ' minimized size.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    Private Sub frmReturnSale_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        ' Each move redraws the header and lines. At the first record only message 1221 is shown.
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        ' At the last record only message 1220 is shown.
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>A new return: numbered on saving (自動編號), dated today, in the login warehouse, without lines.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Try
            ' Set first, so handlers fired by clearing and refilling the fields already see the
            ' add mode.
            myDataFlag = 1
            ' Nothing blanks every header box, the same as subShowData does when there is no
            ' current row.
            pub_ShowRecord(Me, Nothing)
            mydt3.Clear()
            ' "自動編號" holds the number until saving; changing A02 while adding writes it again.
            TxtA01.Text = "自動編號" : TxtC01.Text = Cdays()
            ComboA02.SelectedValue = "A" : ComboC43.SelectedValue = PuWarehouse
            Txttax1.Text = "0" : Txttax2.Text = "0" : Txttax3.Text = "0" : TxtC44.Text = ""
            pub_LockInputs(Me, False)
            TxtA01.ReadOnly = True
            DataGridView2.ReadOnly = False : LabEditEND.Visible = False
            SetButtons2(False)
            ' With mydt3 empty, all item totals come out 0.
            SamMoney(True, True, True)
            TxtC33.Focus()
        Catch ex As Exception
            ' A failed start leaves the form in browse mode.
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the return was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' The flag is set to 2 before the check, because ChackDataDelete returns at once, with no
        ' query, when the flag is 1. On a message the form drops back to 0.
        myDataFlag = 2
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        pub_LockInputs(Me, False)
        TxtA01.ReadOnly = True
        DataGridView2.ReadOnly = False : LabEditEND.Visible = False
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Cancelling reloads the current record from the database through subShowData, dropping
        ' any unsaved header and line changes. After an add, the record that was current before is
        ' shown again.
        myDataFlag = 0
        subShowData(True)
        Locks()
        SetButtons2(True, True)
    End Sub

    ''' <summary>Deletes the current return after the close-date check: what its save posted (customer spending, stock, cards,
    ''' tickets, points, vouchers, payment requests, petty cash) is undone as cmdUpdate undoes it before rewriting, then its lines
    ''' (TBB011R, TBB011RGS) and its header (TBB009R) go.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' The keys are captured before any step that may redraw the boxes.
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", msg As String = ""
        Try
            msg = ChackDataDelete(True)
            If msg <> "" Then Err.Description = msg : Err.Raise(1)
            ' A return dated inside a closed period of its warehouse cannot be deleted; msg
            ' carries the reason.
            If Not CheckCloseDate(ComboC43.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            If MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            Dim packageMark As Decimal = 0
            ' One transaction covers every reversal and delete below. Commit comes only after all
            ' of them; any exception rolls back and is rethrown to the outer Catch.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                ' AndAlso stops at the first step that returns False, and msg then holds that
                ' step's message.
                Dim ok As Boolean = fun_customerConsumption(AdoConn1, "TBB009R", A01, A02, 1, msg) AndAlso
                    fun_whstock(AdoConn1, "TBB011R", "TBB011R", True, -1, A01, A02, msg) AndAlso
                    fun_whstock_GS(AdoConn1, "TBB011RGS", "TBB011RGS", TxtC01.Text, -1, A01, msg) AndAlso
                    fun_customerCardChange(AdoConn1, "TBB009R", A01, A02, -1, False, packageMark, msg) AndAlso
                    fun_ADEDDD_TBB153(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷退, True, msg)
                If ok Then
                    ' Runs only when the first group succeeded, and its result is not checked.
                    fun_AD_TBB152(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷退, True)
                    ok = fun_cust_Points_addEdit(AdoConn1, "TBB009R", A01, 1, msg) AndAlso
                        fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_銷售退回, A01, msg) AndAlso
                        fun_auto_請款單_刪除(AdoConn1, "", A01, msg) AndAlso
                        fun_auto_零用金_刪除(AdoConn1, "", A01, msg)
                End If
                ' Raising here sends control to the inner Catch, which rolls back.
                If Not ok Then Err.Description = msg : Err.Raise(1)
                ' Clears C14 on the sale's TBB115Item rows for the items in this return. It must
                ' run before the TBB011R lines are deleted, because the subquery reads them.
                If TxtC33.Text.Trim <> "" Then SqlP_Exec(AdoConn1, "update TBB115Item set C14='' where A01=? and C02 in (select C01 from TBB011R where A01=?)", TxtC33.Text.Trim, A01)
                ' Lines go before the header.
                SqlP_Exec(AdoConn1, "delete from TBB011RGS where A01=?", A01)
                SqlP_Exec(AdoConn1, "delete from TBB011R where A01=?", A01)
                SqlP_Exec(AdoConn1, "delete from TBB009R where A01=? and A02=?", A01, A02)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' The deleted row is removed from mydt1 without querying again. ResetBindings redraws
            ' the list, and myRS then points at a neighbouring row.
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Finds returns (frmReturnSaleQuest) and shows the one picked.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cquest.Click
        Dim aRet() As String = Nothing, aSel() As String = Nothing
        Try
            ' aRet(1) and aRet(2) are the return's A01 and A02. If no row is picked, the list
            ' stays as it was.
            If Not New frmReturnSaleQuest().gHelp(Me.Text, fun_FormSQL_formLoad(Me, "", "", False, "", "", False, ""), Nothing, Nothing, aRet, aSel, ComboA02.SelectedValue & "", ComboC43.SelectedValue & "") Then Exit Sub
            Fun_Days.sub_FormLoadMose(True)
            ' Cleared first, so only the return that was found is listed.
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, aRet(1), aRet(2), False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>批退: the whole sale (C33) returned: a new return, when none is being keyed, takes all the sale's lines.</summary>
    Private Sub cmdReturnAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReturnAll.Click
        Dim sale As String = TxtC33.Text.Trim
        ' While browsing, the sale comes from TxtC33 or else from an InputBox, and a new return is
        ' started for it. While adding or editing with no sale, the sale picker is opened;
        ' cancelling it exits.
        If myDataFlag = 0 Then
            If sale = "" Then sale = InputBox(fw("銷售單號"), title1).Trim
            If sale = "" Then Exit Sub
            cmdAdd_Click(cmdAdd, EventArgs.Empty)
            ' cmdAdd_Click blanks the header, so the sale number is put back after it.
            TxtC33.Text = sale
        ElseIf sale = "" Then
            TxtC33_DoubleClick(TxtC33, EventArgs.Empty)
            If TxtC33.Text.Trim = "" Then Exit Sub
        End If
        ' The lines being keyed are replaced by all of the sale's lines.
        TxtEnter_add()
    End Sub

    ''' <summary>Prints the current return as the sale documents print (PuC13: slip, receipt or A4).</summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", str1 As String = ""
        Try
            ' The logo of the return's warehouse is used; Finally sets the login warehouse's logo
            ' back.
            subLogoSet(ComboC43.SelectedValue & "", True, True)
            ' PuC13 picks the layout. "A" builds text for PrintDocument1. "B" prints
            ' PrintDocument3 and "C" prints PrintDocument2. "F" goes to Excel. Any other value
            ' prints A4 text, with "E" passing False to PrnXA4ALL.
            Select Case PuC13
                Case "A"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
                    ' PrintDocument1_PrintPage reads prPrintStr when the page is drawn.
                    prPrintStr = str1
                    PrintDocument_print(PrintDocument1)
                Case "B", "C"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrintDocument_print(If(PuC13 = "B", PrintDocument3, PrintDocument2))
                Case Else
                    Sub_PrnA4All_SQL(tbx, tby, tbz, A01, A02, Me)
                    If PuC13 = "F" Then
                        PrnExcelA4(tbx, tby, tbz, Me)
                    Else
                        PrnXA4ALL(PuC13 <> "E", Me, tbx, tby, tbz, str1, prPrintStr)
                        prPrintStr = str1
                        PrintDocument_print(PrintDocument1)
                    End If
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The shared tables tbx, tby and tbz are emptied, so the next print starts from
            ' nothing.
            tbx.Rows.Clear() : tby.Rows.Clear() : tbz.Rows.Clear()
            subLogoSet(PuWarehouse)
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Fun_Print.PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboA02.SelectionChangeCommitted
        ' While adding, the return number stays a placeholder after the kind changes.
        If myDataFlag = 1 Then TxtA01.Text = "自動編號"
    End Sub

    ''' <summary>Another warehouse: its staff, and while browsing its returns.</summary>
    Private Sub ComboC43_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC43.SelectionChangeCommitted
        ' The staff list follows the warehouse in every mode.
        ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Only in browse mode is the list of returns queried again, and the last row shown.
        If myDataFlag <> 0 Then Exit Sub
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.ResetBindings(False)
            myRS.MoveLast()
            subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>金額含稅: the amounts are taken with the tax included ("A") or with the tax added; PuC21 is given back on closing.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Only "A" leaves Txttax2 out of the amount due. With C15 1000, Txttax2 50 and the other
        ' amounts 0, "A" gives C13 1000 and "B" gives 1050.
        PuC21 = If(CheckBox1.Checked, "A", "B")
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Goods are keyed by barcode (Tag "A") or by code (Tag "B").</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox2.Tag = If(CheckBox2.Checked, "B", "A")
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    Private Sub CheckBoxPAY1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxPAY1.CheckedChanged
        CheckBoxPAY1.ForeColor = If(CheckBoxPAY1.Checked, Color.DarkRed, Color.Black)
    End Sub

    Private Sub TimerFIX_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerFIX.Tick
        TimerFIX.Enabled = False
    End Sub

    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>The customer's name (TBA037 C01) and tax kind (C61, "A" untaxed), then the totals.</summary>
    Private Sub ShowCustomer(ByVal id As String)
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select C01,C61 from TBA037 where A01=?", id)
        ' An unknown customer gets a blank name and tax kind "B".
        TxtC24.Text = If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)("C01") & ""))
        PPC61 = If(dt.Rows.Count = 0, "B", Trim(dt.Rows(0)("C61") & ""))
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC04.KeyPress
        ' Acts only on Enter, while adding or editing, with a code typed.
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        ' Marked handled so the Enter key is not processed further.
        e.Handled = True
        ShowCustomer(TxtC04.Text.Trim)
    End Sub

    ''' <summary>Picks the customer (cusqryhead).</summary>
    Private Sub TxtC04_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC04.DoubleClick
        If TxtC04.ReadOnly Then Exit Sub
        Dim ss() As String = Nothing, ArrMallname() As String = Nothing, SumNewTotel2() As Double = Nothing
        Dim picked As Boolean, msg As String = "", view As String = ""
        cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, picked, msg, view, Me, Nothing, Nothing, TxtC04.Text, False, False, "")
        If Not picked Then Exit Sub
        ' ArrMallname(1) is taken as the customer's code.
        TxtC04.Text = ArrMallname(1)
        ShowCustomer(TxtC04.Text.Trim)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked, TxtC04L1.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    ''' <summary>Picks the sale returned (frmDailySaleQuest) and takes its customer and lines.</summary>
    Private Sub TxtC33_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC33.DoubleClick
        If TxtC33.ReadOnly Then Exit Sub
        Dim aRet() As String = Nothing, aSel() As String = Nothing
        If Not New frmDailySaleQuest().gHelp(fw("銷售單號"), "", Nothing, Nothing, aRet, aSel, ComboA02.SelectedValue & "", ComboC43.SelectedValue & "") Then Exit Sub
        ' aRet(1) is the sale's number.
        TxtC33.Text = aRet(1)
        TxtEnter_add()
    End Sub

    ''' <summary>銷售單號: the sale returned, on its own screen.</summary>
    Private Sub LinkLabeC33_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabeC33.LinkClicked
        If TxtC33.Text.Trim = "" Then Exit Sub
        Dim f As New frmDailySale
        f.gHelp(TxtC33.Text.Trim, False)
        f.Close() : f.Dispose()
    End Sub

    ''' <summary>作廢發票: the invoice of the sale returned, on the invoice screen, where it is voided.</summary>
    Private Sub LinkLabC33_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC33.LinkClicked
        If TxtC33.Text.Trim = "" Then Exit Sub
        Dim Hinv As New frmDSInvoice
        Hinv.Owner = Me
        Hinv.gHelp(TxtC33.Text.Trim, TxtC04.Text.Trim, TxtC03.Text.Trim, Txttax1.Text, Txttax2.Text, Txttax3.Text, "0", False, 0, Me.Name, "", "")
        Hinv.Close()
    End Sub

    ''' <summary>退貨備註: the return's note, changed outside of editing and kept in TBB009R.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' Works only in browse mode on a shown return. The note is written straight to TBB009R,
        ' outside the add and edit cycle.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim note As String = InputBox(LKC03.Text, title1, TxtC03.Text)
        ' Text identical to the current note writes nothing.
        If note = TxtC03.Text Then Exit Sub
        Try
            SqlP_Exec(AdoConn1, "update TBB009R set C03=? where A01=? and A02=?", note, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            TxtC03.Text = note
            ' The last-modified label is refreshed after the write.
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "5", TxtA01.Text.Trim)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>應退 (刷退): the card or multi-payment refund of the return is cancelled on its terminal.</summary>
    Private Sub LabC37_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC37.LinkClicked
        ' TxtC44 is read as "|"-separated fields and needs at least nine. When field 6 (counting
        ' from 0) is numeric, the LinkLabel4 handler runs; otherwise the door handler runs. For
        ' example, "a|b|c|d|e|f|123|h|i" goes to LinkLabel4.
        Dim f() As String = Split(TxtC44.Text, "|")
        If TxtC44.Text = "" OrElse f.Length < 9 Then Exit Sub
        If IsNumeric_X(f(6).Trim) Then LinkLabel4_LinkClicked(LinkLabel4, e) Else LinkLabeldoor_LinkClicked(LinkLabeldoor, e)
    End Sub

    ''' <summary>退款狀態: refunding the customer, or looking at the refunds, as the receivables screens do.</summary>
    Private Sub LabelPAY_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked, LabelPAY2.LinkClicked
        Dim tag As String = CType(sender, Control).Tag & ""
        Dim f As Form
        ' A tag containing "未" opens frmARToReverseAll when it lacks "尚餘", or when it has "尚餘" and
        ' the user answers Yes. Every other case opens frmARToReverse.
        If InStr_fw(tag, "未") <> 0 AndAlso (InStr_fw(tag, "尚餘") = 0 OrElse MsgBox_fw(fw("是否要進行付款作業?") + vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes) Then
            f = New frmARToReverseAll
        Else
            f = New frmARToReverse
        End If
        f.Owner = Me
        f.ShowDialog()
        ' Redrawn after the dialog, since a refund may change the return's payment fields.
        subShowData()
    End Sub

    ''' <summary>The refund link stands over the 已退款 box: one shows where the other does not.</summary>
    Private Sub LabelPAY1_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LabelPAY1.VisibleChanged
        CheckBoxPAY1.Visible = Not LabelPAY1.Visible
    End Sub

    ''' <summary>Tax on or off: a tax is cleared (the total untaxed), no tax is worked out again.</summary>
    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        If Txttax2.ReadOnly Then Exit Sub
        If CDBL_X(Txttax2.Text) <> 0 Then
            Txttax2.Text = "0"
            ' With tax removed, Txttax3 becomes C15 less C14. For example, 1000 − 200 = 800.
            Txttax3.Text = FormatRound((CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text)).ToString, False, False)
        Else
            custax1()
        End If
        ' Tax feeds only the amount due, so only that part is recomputed.
        SamMoney(False, False, True)
    End Sub

    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txttax2.KeyPress
        If e.KeyChar = vbCr AndAlso Txttax2.ReadOnly = False Then SamMoney(False, False, True)
    End Sub

    ''' <summary>
    ''' Cash, stored value and C26 affect only the amount due.
    ''' </summary>
    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC12.KeyUp, TxtC25.KeyUp, TxtC26.KeyUp
        SamMoney(False, False, True)
    End Sub

    ''' <summary>
    ''' C36 is added into C15, so all three parts are recomputed.
    ''' </summary>
    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    ''' <summary>The discount is always negative: "5" becomes "-5", a lone "-" is left for typing, other text "0".</summary>
    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC35.KeyUp
        ' A lone "-" is left so a number can follow it.
        If TxtC35.Text = "-" Then Exit Sub
        If TxtC35.Text = "-0" Then
            TxtC35.Text = "-"
        ElseIf IsNumeric(TxtC35.Text) Then
            ' Any leading zeros after the sign are dropped and one "-" is put in front. "5" and
            ' "-5" give "-5", "-05" gives "-5", and "-0" becomes "-".
            TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
        Else
            TxtC35.Text = "0"
        End If
        ' The caret is put back at the end after the text is rewritten.
        TxtC35.Select(TxtC35.Text.Length, 0)
        ' Totals wait until the text is a number.
        If TxtC35.Text <> "-" Then SamMoney(True, True, True)
    End Sub

    ''' <summary>A zero amount takes the rest (C13 plus the other one); another is cleared.</summary>
    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC12.DoubleClick, TxtC25.DoubleClick
        ' Either box is "one" and the other box is "other". A double click on a zero box moves the
        ' whole remaining balance into it. For example, with C13 300, C25 100 and C12 0, a double
        ' click on C12 gives C12 400 and C25 0, and SamMoney then yields C13 0.
        Dim one As TextBox = CType(sender, TextBox), other As TextBox = If(sender Is TxtC12, TxtC25, TxtC12)
        If one.ReadOnly Then Exit Sub
        If one.Text <> "0" Then
            one.Text = "0"
        Else
            one.Text = FormatRound((CDBL_X(TxtC13.Text) + CDBL_X(other.Text)).ToString, False, False)
            other.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a returned line.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Items are added only while adding or editing, and an empty box is ignored.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Sub_ItemBaCode()
    End Sub

    ''' <summary>Picks the carrier and its route (TBA103/TBA104): code C39, route C42, their names in LabC39.</summary>
    Private Sub TxtC39_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC39.DoubleClick
        If TxtC39.ReadOnly Then Exit Sub
        Dim mm0() As String = Nothing
        Dim sel As New sHelpSEL
        sel.Owner = Me
        If sel.gHelp("TBA103", Me.Name, mm0, "", "", "", "") Then
            ' The picker returns the carrier code, route code and two names, in that order.
            TxtC39.Text = Trim(mm0(0))
            TxtC42.Text = Trim(mm0(1))
            LabC39.Text = Trim(mm0(2)) & "," & Trim(mm0(3))
        End If
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkLabel1.Click
        TxtC39_DoubleClick(TxtC39, e)
    End Sub

    ''' <summary>A carrier code typed by hand drops the route and names picked for the previous one.</summary>
    Private Sub TxtC39_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC39.KeyUp
        ' Enter and Tab keep the picked route; any other key clears it, along with its names.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC42.Text = "" : LabC39.Text = ""
    End Sub

    ''' <summary>The route picked brings its fees (TBA104): C03 charged to the customer (C52), C02 paid to the carrier (C51).</summary>
    Private Sub LabC39_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LabC39.TextChanged
        ' Runs only while adding or editing with a carrier set. The clearing done by TxtC39_KeyUp
        ' also lands here, and with an empty route the lookup usually finds nothing.
        If myDataFlag = 0 OrElse TxtC39.Text.Trim = "" Then Exit Sub
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select C02,C03 from TBA104 where A01=? and A02=?", TxtC39.Text.Trim, TxtC42.Text.Trim)
        If dt.Rows.Count = 0 Then Exit Sub
        ' C02 of the route is what the carrier is paid (C51), and C03 is what the customer is
        ' charged (C52).
        TxtC51.Text = FormatRound(CDBL_X(dt.Rows(0)("C02")))
        TxtC52.Text = FormatRound(CDBL_X(dt.Rows(0)("C03")))
    End Sub

    ''' <summary>向顧客收運費: the route's fee charged to the customer, or none when one is set.</summary>
    Private Sub LinkLabelC52_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC52.LinkClicked
        If TxtC52.ReadOnly Then Exit Sub
        ' Toggles the fee: a nonzero fee is set to 0, and a zero fee is read again from the route.
        If CDBL_X(TxtC52.Text) <> 0 Then
            TxtC52.Text = "0"
        Else
            TxtC52.Text = FormatRound(CDBL_X(SqlP_Get(AdoConn1, "select C03 from TBA104 where A01=? and A02=?", TxtC39.Text.Trim, TxtC42.Text.Trim)))
        End If
    End Sub

    ''' <summary>The fee charged is a number: other text becomes 0 (a lone "-" is left for typing).</summary>
    Private Sub TxtC52_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC52.KeyUp
        ' An empty box and a lone "-" are left for typing.
        If TxtC52.Text <> "" AndAlso TxtC52.Text <> "-" AndAlso Not IsNumeric(TxtC52.Text) Then TxtC52.Text = "0" : TxtC52.SelectAll()
    End Sub

    ''' <summary>物流單號: the parcel (C40) on the carrier's (C39) tracking page.</summary>
    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        If TxtC39.Text.Trim = "" OrElse TxtC40.Text.Trim = "" Then Exit Sub
        ' When the page cannot be opened, url carries the message that is shown.
        If Not pub_open_Logistics_http(TxtC39.Text.Trim, TxtC40.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

#Region "退貨明細 (DataGridView2)"
    ''' <summary>The table column (TBB011R) shown in grid column i.</summary>
    Private Function G2Col(ByVal i As Integer) As String
        ' Row headers pass a negative index, which maps to "".
        Return If(i < 0, "", DataGridView2.Columns(i).DataPropertyName)
    End Function

    ''' <summary>The returned line at grid row r is removed after asking.</summary>
    Private Sub G2RemoveLine(ByVal r As Integer)
        ' Acts only while adding or editing, on a row index inside the grid.
        If myDataFlag = 0 OrElse r < 0 OrElse r >= DataGridView2.RowCount Then Exit Sub
        Dim v As DataRowView = TryCast(DataGridView2.Rows(r).DataBoundItem, DataRowView)
        If v Is Nothing Then Exit Sub
        ' The confirmation names the item and its code.
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & v("C01Name") & "，[" & Trim(v("C01") & "") & "]", MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        ' A row loaded from the database is only marked Deleted, and SamMoney skips it. A row
        ' added since loading is removed outright.
        v.Row.Delete()
        SamMoney(True, True, True)
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' Only a click on the header of column 0 (row -1) while editing shows the hint.
        If myDataFlag = 0 OrElse e.ColumnIndex <> 0 OrElse e.RowIndex >= 0 Then Exit Sub
        MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' Column 0 holds the "DL" value from G2D, and a click on it removes that line.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 0 Then G2RemoveLine(e.RowIndex)
    End Sub

    ''' <summary>A double click on the item's code or name adds the items picked (frmItemSelectAll) as returned lines.</summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' Only double clicks on the item code or name columns while editing open the picker.
        If myDataFlag = 0 OrElse e.ColumnIndex < 0 OrElse (G2Col(e.ColumnIndex) <> "C01" AndAlso G2Col(e.ColumnIndex) <> "C01Name") Then Exit Sub
        Dim picked As String() = Nothing
        Dim supplier As String = ""
        If Not frmItemSelectAll.gHelp(picked, "0", "1", ComboA02.SelectedValue, supplier, CStr(ComboC43.SelectedValue), True, "1", Me) Then Exit Sub
        ' The picked item codes are appended to mydt3 by SaleItemAdd.
        SaleItemAdd(picked, mydt3, ComboC05, DataGridView2, 1, CStr(ComboC43.SelectedValue), Me, , , , 1, GetEmpIDName(ComboC05.SelectedValue & ""), , , 1, 0, , , "X")
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Quantity, price and discount are keyed (in UnLockColor); the other columns are shown only.</summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        With DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style
            Select Case G2Col(e.ColumnIndex)
                ' Quantity, price and discount are marked as editable and enter edit mode at once.
                ' BeginEdit(True) selects the cell's text.
                Case "C02", "C03", "C06"
                    .BackColor = UnLockColor : .SelectionBackColor = UnLockColor
                    DataGridView2.BeginEdit(True)
                Case Else
                    .BackColor = SelectColor : .SelectionBackColor = SelectColor
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        With DataGridView2
            ' Leaving a cell gives it the row's default colour back.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If e.RowIndex >= 0 Then DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Quantity, price, amount and discount take numbers only.</summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        ' An empty value is allowed through.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim what As String
        Select Case G2Col(e.ColumnIndex)
            Case "C02" : what = "數量"
            Case "C03", "C04" : what = "金額"
            Case "C06" : what = "折扣"
            Case Else : Exit Sub
        End Select
        ' Values that IsNumeric_X rejects are refused; the message points to full-width characters
        ' as a cause.
        If IsNumeric_X(e.FormattedValue.ToString) Then Exit Sub
        Dim msg As String = fw("錯誤!!" & what & "，請輸入數值，勿輸入全形字體。")
        DataGridView2.Rows(e.RowIndex).ErrorText = msg
        ' Cancel keeps focus in the cell, and CancelEdit restores the old value.
        e.Cancel = True
        DataGridView2.CancelEdit()
        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A new quantity, price or discount gives the line's amount C04 = C03 × C02 × C06 / 100, then the totals.</summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Select Case G2Col(e.ColumnIndex)
            Case "C02", "C03", "C06"
                Dim v As DataRowView = TryCast(DataGridView2.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If v Is Nothing Then Exit Sub
                ' For example, C03 120 × C02 3 × C06 90 / 100 = 324, rounded to intRound_金額
                ' places. Writing C04 raises this event again, but C04 is not among the cases, so
                ' it does not loop.
                v("C04") = RoundS(CDBL_X(v("C03")) * CDBL_X(v("C02")) * CDBL_X(v("C06")) / 100, intRound_金額)
                SamMoney(True, True, True)
        End Select
    End Sub

    ''' <summary>Backspace on a line removes it, as its DL button does.</summary>
    Private Sub DataGridView2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DataGridView2.KeyPress
        ' Backspace on the current cell's row removes that line after asking.
        If e.KeyChar = Chr(Keys.Back) AndAlso DataGridView2.CurrentCell IsNot Nothing Then G2RemoveLine(DataGridView2.CurrentCell.RowIndex)
    End Sub

    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        Dim c As DataGridViewColumnCollection = DataGridView2.Columns
        ' The sum row is drawn only once the needed columns exist, since binding can finish before
        ' they are generated.
        If c.Contains("C01") AndAlso c.Contains("C01Name") AndAlso c.Contains("C02") Then
            getGVHeadSum(DataGridView2, mydt3, True, c("C01").Index, c("C01Name").Index, c("C02").Index, False, Nothing, False)
        End If
    End Sub

    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
        ' Display errors in cells are swallowed instead of thrown.
        e.ThrowException = False
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid.</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView2.Scroll
        ' load_pic_x counts loads, so pictures are fetched at most once, and only when
        ' PubItemImageShow is on.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    ''' <summary>Double-clicking a header switches the item grid between its place and the whole form, with big pictures.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        ' Tag holds the grid's original bounds while it is enlarged; Nothing means it is at its
        ' normal size.
        If DataGridView2.Tag Is Nothing Then
            DataGridView2.Tag = DataGridView2.Bounds
            DataGridView2.BringToFront()
            reGVitem(DataGridView2, 55, Me.ClientSize.Width, Me.ClientSize.Height - 85, PuBigImageHight, ItemColImage, True)
        Else
            Dim b As Rectangle = CType(DataGridView2.Tag, Rectangle)
            DataGridView2.Tag = Nothing
            ' The stored bounds are read back and Tag is cleared, so the next double click
            ' enlarges the grid again. Left is set on its own because reGVitem is given only top,
            ' width and height.
            reGVitem(DataGridView2, b.Top, b.Width, b.Height, PuImageHight, ItemColImage, False)
            DataGridView2.Left = b.Left
        End If
    End Sub
#End Region

End Class
