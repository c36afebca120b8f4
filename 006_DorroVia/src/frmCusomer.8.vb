' Event handlers for a customer maintenance form, centred on the customer code in TxtA01. Nearly
' every link, button and grid handler first checks that this code is present, then opens another
' form for the same customer (sales and item lists, receivables, orders, quotations, mail,
' greeting cards). The myDataFlag field sets what input is allowed: while it is set, grid clicks
' and DataGridView1 key navigation do nothing, and picture dropping works only while it is set.
' btnQry picks which ShowGrid loader runs from the radio buttons. DataGridView7 clicks write
' follow-up changes to TBB115Item or TBB115Service and then reload the grid through ShowGrid7.
' Prompt labels are shown for a while and hidden later by one-shot timers.
Imports MessagingToolkit.QRCode.Codec
Imports System.Text

Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row that was double-clicked is not used. Any double-click, including one on a header
    ''' cell, opens the same report for the whole customer: TxtA01 gives the customer code and
    ''' TxtC02 fills the dialog's caption label.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick

        ' With no customer code there is nothing to filter the report by, so the double-click does
        ' nothing.
        If TxtA01.Text.Trim = "" Then
            Return
        End If

        Dim oObj As prnSaleList = New prnSaleList
        With oObj
            .Owner = Me
            .TxtC.Text = TxtA01.Text
            .LabC.Text = TxtC02.Text
        End With

        ' ShowDialog is modal, so this handler returns only after the report window closes.
        oObj.ShowDialog()

    End Sub

    ''' <summary>
    ''' Works like the DataGridView4 handler but opens the item-level sales list. It uses the same
    ''' guard and passes the same two values.
    ''' </summary>
    Private Sub DataGridView6_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellDoubleClick

        If TxtA01.Text.Trim = "" Then
            Return
        End If

        Dim oObj As prnSaleItemList = New prnSaleItemList
        With oObj
            .Owner = Me
            .TxtC.Text = TxtA01.Text
            .LabC.Text = TxtC02.Text
        End With

        oObj.ShowDialog()

    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        ' The current text is the starting value for the date picker, and the string it returns
        ' replaces the box's text. TxtDay2 below does the same.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' The radio buttons are checked one after another, and each checked one runs its loader. If
    ''' none of them is checked, the query button does nothing.
    ''' </summary>
    Private Sub btnQry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQry.Click
        If RadioButton2.Checked Then
            ShowGrid2()
        End If
        If RadioButton3.Checked Then
            ShowGrid3()
        End If
        If RadioButton5.Checked Then
            ShowGrid5()
        End If
        If RadioButton6.Checked Then
            ShowGrid6()
        End If
        If RadioButton7.Checked Then
            ShowGrid7()
        End If
    End Sub

    ''' <summary>
    ''' Only column 1 reacts, and it holds the sale number. That sale is opened after a lock check,
    ''' and grid 2 is then reloaded so changes made in the sale form show up.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick


        If DataGridView2.RowCount <= 0 Then
            Return
        End If

        ' Clicks are ignored while myDataFlag is set, so the ShowGrid2 reload below cannot run in
        ' that state.
        If myDataFlag Then
            Return
        End If

        ' A header click gives RowIndex -1, and Item(1, -1) would throw, so it is ignored.
        If e.RowIndex < 0 Then Return

        Dim i As Integer = e.ColumnIndex

        Select Case i


            Case 1  '銷貨單號,,,業請要可以直接點開原單

                Dim msg3 As String = ""
                ' fun_chack_LockWh gets the table name and the clicked sale number. When it
                ' returns False it has put its reason in msg3, which is shown, and the sale is not
                ' opened.
                If Fun_Appdef.fun_chack_LockWh("TBB009", DataGridView2.Item(1, e.RowIndex).Value(), msg3) = False Then
                    Fun_Days.MsgBox_fw(msg3, MsgBoxStyle.OkOnly, "")
                    Return
                End If

                Dim obj As New frmDailySale
                ' The second argument is True here but False in the DataGridView7 handler. Only
                ' this handler reloads its grid afterwards.
                obj.gHelp(CStr(DataGridView2.Item(1, e.RowIndex).Value), True, False, "", "")
                ShowGrid2()

        End Select

    End Sub

    Private Sub TL1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TL1.LinkClicked
        If TxtA01.Text.Trim = "" Then
            Return
        End If
        ' Only the presence of a customer code is checked. Nothing from this form is handed to the
        ' quotation form.
        Dim oObj As DorroVia.frmQuotation = New DorroVia.frmQuotation
        oObj.Owner = Me
        oObj.ShowDialog()
    End Sub

    Private Sub TL_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TL.LinkClicked
        If TxtA01.Text.Trim = "" Then
            Return
        End If
        ' The link caption is changed before the order form opens.
        TL.Text = fw("新增訂單")
        Dim oObj As DorroVia.frmCustOrder = New DorroVia.frmCustOrder
        oObj.Owner = Me
        oObj.ShowDialog()
    End Sub

    Private Sub LKCost_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKCost.LinkClicked
        ' The current LKCost text is shown between two fixed explanatory lines, with strNewLine2
        ' between the parts.
        MsgBox_fw(fw("累計消費 : 該顧客的總支付金額") & Fun_Days.strNewLine2 & _
                                LKCost.Text & Fun_Days.strNewLine2 & _
                                fw("( 消費排行 / 顧客總數 )"), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub txtKW_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Pressing Enter in the keyword box runs the same query as clicking btnQry, with the
        ' button passed as the sender.
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnQry_Click(btnQry, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub TimerMSG_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMSG.Tick
        ' The timer disables itself first, so the label is hidden once instead of on every tick.
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
        LabelMSG.Refresh()
    End Sub

    ''' <summary>
    ''' Shows a prompt that depends on the card reading mode in PuC705. The prompt stays for five
    ''' seconds and focus moves to the target text box, so reader input goes there. TimerMSG_Tick
    ''' hides the prompt later, and the TextChanged handlers of the card boxes hide it sooner.
    ''' </summary>
    Private Sub LOAD_CARD(ByRef txtbox As TextBox)

        ' A disabled box cannot take focus or input, so the prompt is not shown at all.
        If txtbox.Enabled = False Then Return

        Dim msg001 As String = ""
        Dim myPu As String = PuC705

        'cnPuC705常數，所以不會錯
        Select Case myPu

            ' Mode "A", and any value not listed, leaves msg001 empty. The label is still made
            ' visible, only blank, and the timer still starts.
            Case "A"

            Case "B"
                msg001 = fw("請掃描卡片條碼")

            Case "C"
                msg001 = fw("請插入晶片卡")

            Case "D"
                msg001 = fw("請用讀卡機感應卡片")

        End Select


        LabelMSG.Text = msg001
        LabelMSG.Visible = True
        LabelMSG.Refresh()
        ' 5000 ms means the prompt stays for five seconds unless a change in a card box hides it
        ' first.
        TimerMSG.Interval = 5000
        TimerMSG.Enabled = True
        ' Focus goes last, after the label is shown and refreshed, so input from the card reader
        ' lands in this box.
        txtbox.Focus()

    End Sub

    Private Sub lKC705c3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lKC705c3.LinkClicked
        ' Each of the three card links targets its own card-number box: TxtC01, TxtC36 or TxtC37.
        LOAD_CARD(TxtC01)
    End Sub

    Private Sub lKC705C1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lKC705C1.LinkClicked
        LOAD_CARD(TxtC36)
    End Sub

    Private Sub lKC705C2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lKC705C2.LinkClicked
        LOAD_CARD(TxtC37)
    End Sub

    Private Sub TxtC01_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC01.TextChanged
        ' Any change to the card box, such as a scan arriving, hides the prompt at once. TimerMSG
        ' keeps running and hides it again later with no effect.
        LabelMSG.Visible = False
    End Sub

    Private Sub TxtC36_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC36.TextChanged
        LabelMSG.Visible = False
    End Sub

    Private Sub TxtC37_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC37.TextChanged
        LabelMSG.Visible = False
    End Sub

    Private Sub LKT1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKT1.LinkClicked
        ' The dialog receives the value of TxtC08 in its own TxtC08 box. The LKT2 handler below
        ' reuses that same dialog box for TxtC09.
        If TxtC08.Text.Trim = "" Then Return

        Dim oObj As frmMsgIn = New frmMsgIn
        oObj.Owner = Me
        oObj.TxtC08.Text = TxtC08.Text
        oObj.ShowDialog()
    End Sub

    Private Sub LKT2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKT2.LinkClicked
        If TxtC09.Text.Trim = "" Then Return

        Dim oObj As frmMsgIn = New frmMsgIn
        oObj.Owner = Me
        oObj.TxtC08.Text = TxtC09.Text
        oObj.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Timer1 works the same way for Labeladdnew: it hides the label and stops itself after one
        ' tick.
        Labeladdnew.Visible = False
        Timer1.Enabled = False
    End Sub

    Private Sub LKE1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKE1.LinkClicked

        ' The check is against an exact empty string, not a trimmed one, so an Email of only
        ' spaces still goes on to the mail form.
        If TxtC14.Text = "" Then

            Dim msg As String = ""
            msg = fw("請輸入顧客Email") & Fun_Days.strNewLine2 & _
                 fw("即可在此處使用Email聯絡顧客")

            Fun_Days.MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
            Return
        End If

        Dim oForm As frmSMailMsg = New frmSMailMsg
        oForm.Owner = Me

        ' Only the trimmed customer code comes from this form. The other arguments are fixed
        ' values.
        oForm.gHelp(TxtA01.Text.Trim, "4", "顧客通知", True, False, "xls", "", "")

    End Sub

    ''' <summary>
    ''' An empty DataError handler still counts as handling the event, so the grid does not show its
    ''' default error dialog for cell values it cannot format. The same applies to the six handlers
    ''' below.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub DataGridView3_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView3.DataError

    End Sub

    Private Sub DataGridView4_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView4.DataError

    End Sub

    Private Sub DataGridView5_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView5.DataError

    End Sub

    Private Sub DataGridView6_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView6.DataError

    End Sub


    Private Sub DataGridView7_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView7.DataError

    End Sub

    Private Sub LKC35_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC35.LinkClicked

        ' The check is on the untrimmed code, but the trimmed code and name are what the
        ' receivables dialog gets.
        If TxtA01.Text = "" Then Return

        Dim oForm As prnARLIst = New prnARLIst
        oForm.Owner = Me
        oForm.txtC04.Text = TxtA01.Text.Trim
        oForm.LabC04.Text = TxtC02.Text.Trim
        oForm.ShowDialog()
    End Sub

    Private Sub TimerMSG2_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMSG2.Tick
        ' TimerMSG2 hides LabelMSG2 and stops after one tick, like TimerMSG.
        TimerMSG2.Enabled = False
        LabelMSG2.Visible = False
        LabelMSG2.Refresh()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC42.LinkClicked
        ' The phrase editor is modal, so the reload below runs only after it closes and sees
        ' whatever the user changed there.
        Dim obj As New frmPhraseAll
        obj.Owner = Me
        obj.ShowDialog()

        ' ComboC42 is rebuilt from tba011PrTy, with a01 as the value and c01 as the text. Rows
        ' with an empty c01 are skipped, and the list is ordered by a01.
        Fun_Days.ComboLists(ComboC42, _
                      " select a.a01 as cNo, a.c01 as cText from tba011PrTy a" + _
                      " where a.C01<>''" + _
                      " order by a.a01 ", "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' After the list has been rebuilt, the current record is shown again against the fresh
        ' combo items.
        subShowData(False)

    End Sub


    Private Sub ToolBcard_Click(sender As System.Object, e As System.EventArgs)
        ' no click used.
    End Sub


    Private Sub ToolTick_Click(sender As System.Object, e As System.EventArgs)

        Dim oObj As DorroVia.frmCostFeedback2 = New DorroVia.frmCostFeedback2
        oObj.Owner = Me
        oObj.ShowDialog()

    End Sub

    Private Sub TimerMSG3_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMSG3.Tick
        ' TimerMSG3 hides Labelmsg3 and stops after one tick.
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
        Labelmsg3.Refresh()
    End Sub
    Private Sub LinkLabelCusid_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelCusid.LinkClicked
        'EZCRM0037:客戶分類溫度計權限控制,可以顯示但是不能修改
        If cmdDelete.Enabled Then
            Dim obj As New frmItemCh
            obj.Owner = Me
            obj.ShowDialog()
        Else
            Dim msg001 As String = ""
            msg001 = fw("權限不足，無法修改顧客代碼") & Fun_Days.vbCrLf2 & _
                     fw("修改顧客代碼，必需要擁有顧客的【刪除】權限")
            MsgBox_fw(msg001, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub TimerMSG4_Tick(sender As Object, e As EventArgs) Handles TimerMSG4.Tick
        ' TimerMSG4 hides LabelMSG4 and stops after one tick.
        TimerMSG4.Enabled = False
        LabelMSG4.Visible = False
        LabelMSG4.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the customer's consumption summary from values that fun_ConsumptionAnalysis returns
    ''' as strings through its ByRef arguments. show1 reports whether there is any history worth
    ''' showing.
    ''' </summary>
    Private Function get客戶消費訊息(ByVal by客戶代號 As String, ByRef show1 As Boolean) As String
        Dim dblQTY As String = "0"
        Dim dblQTY1 As String = "0"
        Dim dblQTY2 As String = "0"
        Dim dblQTY3 As String = "0"
        Dim strFirst As String = ""

        Dim sFmt As String = "共消費{0}次,退貨{1}次"

        ' The argument order matters. dblQTY1 becomes the purchase count and dblQTY the return
        ' count in the format below, while dblQTY2 and dblQTY3 hold the average interval and the
        ' days since the last purchase.
        Call fun_ConsumptionAnalysis(AdoConn1, by客戶代號, dblQTY1, dblQTY, dblQTY2, dblQTY3, strFirst)

        ' Example: counts "5" and "1", average "30" and days since "0" give
        ' "共消費5次,退貨1次,平均30天消費一次". The days-since part is left out because it is zero.
        sFmt = String.Format(sFmt, dblQTY1, dblQTY)
        If CDBL_X(dblQTY2) <> 0 Then
            sFmt += String.Format(",平均{0}天消費一次", dblQTY2)
        End If
        If CDBL_X(dblQTY3) <> 0 Then
            sFmt += String.Format(",上次消費距今{0}天", dblQTY3)
        End If
        ' show1 is False only when both the purchase count and the return count convert to zero.
        If CDBL_X(dblQTY1) = 0 And CDBL_X(dblQTY) = 0 Then
            show1 = False
        Else
            show1 = True
        End If

        Return fw(sFmt)
    End Function

    Private Sub TxtYear_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtYear.KeyUp
        If IsNumeric(TxtYear.Text.Trim) Then
            ' TxtYear holds an age. The year is the current year minus that age, followed by the
            ' last five characters of TxtC04. For example, 30 gives the current year minus 30, and
            ' the month and day part of TxtC04 is kept.
            TxtC04.Text = (Now.Year - CInt(TxtYear.Text.Trim)).ToString & "/" & Strings.Right(TxtC04.Text, 5)
        Else
            ' If the age is not numeric, the year part becomes "____" and the month and day part
            ' is kept.
            TxtC04.Text = "____" & "/" & Strings.Right(TxtC04.Text, 5)
        End If
    End Sub

    Private Sub TxtC04_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC04.KeyUp
        ' This is the reverse of TxtYear_KeyUp: the first four characters of TxtC04 are read as a
        ' year and turned into an age.
        If IsNumeric(TxtC04.Text.Trim.Substring(0, 4)) Then
            TxtYear.Text = Now.Year - CInt(TxtC04.Text.Substring(0, 4))
        Else
            TxtYear.Text = ""
        End If
    End Sub

    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        ' Unlike the grid handlers, this only works while myDataFlag is set.
        If myDataFlag = False Then Exit Sub '新增毀更新可以讀卡

        Dim ffPath As String = ""

        ' drop_Pic gets the drag event and the picture box, and returns the file path in ffPath,
        ' which is stored in txtPhoto. This runs on DragEnter, when the item enters the box.
        Fun_App3.drop_Pic(e, PictureBox1, ffPath)

        txtPhoto.Text = ffPath

    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Follow-up grid. Column 1 opens the sale. Column 6 sets date C05. Column 7 marks the row done
    ''' (C06 = 'Y' with time C11) or clears it. Column 8 sets C07. The G7來源 cell decides the table:
    ''' "1" means TBB115Item and anything else TBB115Service. The row is matched on A01 from cell 1
    ''' and A02 from the G7序號 cell.
    ''' </summary>
    Private Sub DataGridView7_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        If DataGridView7.RowCount <= 0 Then
            Return
        End If

        If myDataFlag Then
            Return
        End If

        If e.RowIndex < 0 Then Return

        ' One builder is reused, and it is cleared before each statement.
        Dim sSQL7 As New StringBuilder

        Dim i As Integer = e.ColumnIndex

        Select Case i

            Case 1  '銷貨單號,,,業請要可以直接點開原單

                Dim msg3 As String = ""
                If Fun_Appdef.fun_chack_LockWh("TBB009", DataGridView7.Item(1, e.RowIndex).Value(), msg3) = False Then
                    Fun_Days.MsgBox_fw(msg3, MsgBoxStyle.OkOnly, "")
                    Return
                End If

                Dim obj As New frmDailySale
                ' Unlike the DataGridView2 handler, the grid is not reloaded after the sale form.
                obj.gHelp(CStr(DataGridView7.Item(1, e.RowIndex).Value), False, False, "", "")
            Case 6  '指派業務

                ' When cell 7 is "Y" the row is done, and its date cannot be changed from here.
                If DataGridView7.Rows(e.RowIndex).Cells(7).Value <> "Y" Then
                    Dim [cDate] As String = ""

                    ' The picker starts from the cell's displayed text, not its underlying value.
                    [cDate] = ShowHelp.SelectDate(DataGridView7.Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue, "", False, False, False)

                    If DataGridView7.Rows(e.RowIndex).Cells(G7來源).Value = "1" Then
                        sSQL7.Clear()
                        sSQL7.AppendLine("Update TBB115Item")
                        sSQL7.AppendLine(String.Format("set C05={0}", SqlInsert([cDate], False)))
                        sSQL7.AppendLine(String.Format("where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                        sSQL7.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                        AdoConn1.objCmd.CommandText = sSQL7.ToString()
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        sSQL7.Clear()
                        sSQL7.AppendLine("Update TBB115Service")
                        sSQL7.AppendLine(String.Format("set C05={0}", SqlInsert([cDate], False)))
                        sSQL7.AppendLine(String.Format("where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                        sSQL7.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                        AdoConn1.objCmd.CommandText = sSQL7.ToString()
                        AdoConn1.objCmd.ExecuteNonQuery()

                    End If

                    ' The grid is reloaded so the new C05 value shows in the row.
                    ShowGrid7()
                End If
                Exit Select
            Case 7  '更新日

                If DataGridView7.Rows(e.RowIndex).Cells(7).Value <> "Y" Then
                    Dim [cDate] As String = ""

                    ' The invariant culture keeps the "/" and ":" separators in the yyyy/MM/dd
                    ' HH:mm text the same whatever the system locale is.
                    [cDate] = Now.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                    If DataGridView7.Rows(e.RowIndex).Cells(G7來源).Value = "1" Then
                        sSQL7.Clear()
                        ' This branch uses Append with no line breaks, so each fragment starts
                        ' with a space. The other branches rely on AppendLine's line breaks to
                        ' separate keywords.
                        sSQL7.Append("Update TBB115Item")
                        sSQL7.Append(String.Format(" set C11={0},", SqlInsert([cDate], False)))
                        sSQL7.Append(" C06='Y'")
                        sSQL7.Append(String.Format(" where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                        sSQL7.Append(String.Format(" and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                        AdoConn1.objCmd.CommandText = sSQL7.ToString()
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        sSQL7.Clear()
                        sSQL7.AppendLine("Update TBB115Service")
                        sSQL7.AppendLine(String.Format("set C11={0},", SqlInsert([cDate], False)))
                        sSQL7.AppendLine("C06='Y'")
                        sSQL7.AppendLine(String.Format("where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                        sSQL7.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                        AdoConn1.objCmd.CommandText = sSQL7.ToString()
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If

                    ShowGrid7()
                Else
                    '反向清除項目
                    If MsgBox_fw("是否要取消追蹤", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                        ' Undoing clears C07 as well, which is the column that column 8 writes.
                        ' Answering No changes nothing, but the grid is still reloaded below.
                        If DataGridView7.Rows(e.RowIndex).Cells(G7來源).Value = "1" Then
                            sSQL7.Clear()
                            sSQL7.AppendLine("Update TBB115Item")
                            sSQL7.AppendLine("set C11='',")
                            sSQL7.AppendLine("C06='',")
                            sSQL7.AppendLine("C07=''")
                            sSQL7.AppendLine(String.Format("where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                            sSQL7.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                            AdoConn1.objCmd.CommandText = sSQL7.ToString()
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            sSQL7.Clear()
                            sSQL7.AppendLine("Update TBB115Service")
                            sSQL7.AppendLine("set C11='',")
                            sSQL7.AppendLine("C06='',")
                            sSQL7.AppendLine("C07=''")
                            sSQL7.AppendLine(String.Format("where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False)))
                            sSQL7.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True)))

                            AdoConn1.objCmd.CommandText = sSQL7.ToString()
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                    ShowGrid7()
                End If
            ' Column 8 opens the flag dialog. b starts as the cell's current value, and only when
            ' gHelp returns True is b written to cell 8 and to C07.
            Case 8
                If DataGridView7.RowCount <= 0 Then
                    Exit Select
                End If

                If DataGridView7.CurrentCell.RowIndex < 0 Then Exit Select

                Dim oFlag As frmQuotationFlag2 = New frmQuotationFlag2
                oFlag.Owner = Me
                Dim b As String = DataGridView7.Rows(e.RowIndex).Cells(8).Value

                If oFlag.gHelp(DataGridView7.Rows(e.RowIndex).Cells(5).Value, DataGridView7.Rows(e.RowIndex).Cells(6).Value, "0", b) Then

                    ' The cell is updated in place here instead of calling ShowGrid7.
                    DataGridView7.Rows(e.RowIndex).Cells(8).Value = b
                    Dim sSQL As String
                    If DataGridView7.Rows(e.RowIndex).Cells(G7來源).Value = "1" Then
                        ' Single quotes in b are doubled so the text fits inside the quoted SQL
                        ' literal.
                        sSQL = " Update TBB115Item set C07='" + Replace(b, "'", "''") + "'"
                        sSQL &= String.Format(" where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False))
                        sSQL &= String.Format(" and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True))

                        AdoConn1.objCmd.CommandText = sSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        sSQL = " Update TBB115Service set C07='" + Replace(b, "'", "''") + "'"
                        sSQL &= String.Format(" where A01={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(1).Value, False))
                        sSQL &= String.Format(" and A02={0}", SqlInsert(DataGridView7.Rows(e.RowIndex).Cells(G7序號).Value, True))

                        AdoConn1.objCmd.CommandText = sSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If
                End If
                Exit Select

        End Select
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        ' Key navigation is ignored while myDataFlag is set, the same way grid clicks are.
        If myDataFlag Then Exit Sub

        Select Case e.KeyCode

            ' Left and Up both move to the previous record, Right and Down to the next, and Home
            ' and End to the first and last. Other keys do nothing.
            Case Keys.Left, Keys.Up
                cmdPrevious_Click(cmdPrevious, System.EventArgs.Empty)

            Case Keys.Right, Keys.Down
                cmdNext_Click(cmdNext, System.EventArgs.Empty)

            Case Keys.Home
                cmdFirst_Click(cmdFirst, System.EventArgs.Empty)
            Case Keys.End
                cmdLast_Click(cmdLast, System.EventArgs.Empty)
            Case Else

        End Select

    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)


        ' Has no Handles clause, so it opens frmItemCus only if it is wired up outside this file.
        ' Button1 opens the same form.
        Dim ofrm1 As New frmItemCus
        ofrm1.Owner = Me
        ofrm1.ShowDialog()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim obj As frmCusomerDel = New frmCusomerDel
        obj.Owner = Me
        obj.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim ofrm1 As New frmItemCus
        ofrm1.Owner = Me
        ofrm1.ShowDialog()
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        Dim oForm As frmSMailCardX = New frmSMailCardX
        oForm.Owner = Me

        ' The greeting card form gets the trimmed customer code and fixed values, even when the
        ' code is empty.
        oForm.gHelp(TxtA01.Text.Trim, "1", "電子賀卡", True)

    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        panOut1.Visible = False
    End Sub

    Private Sub frmCusomer_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' F8 calls Power_show with this form and its myFromID.
        If e.KeyCode = Keys.F8 Then

            Power_show(Me, True, Me.myFromID)

        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked_2(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabOrder.LinkClicked

        If TxtA01.Text.Trim = "" Then Return

        ' sub_FormLoadMose(True) here is paired with the call in Finally, so the reset also runs
        ' when gHelp throws.
        Fun_Days.sub_FormLoadMose(True)

        Try

            Dim oForm As frmCustOrder = New frmCustOrder
            ' The fragment starts with " and", so it is added to the order query's existing
            ' conditions and limits it to rows whose a.C04 equals this customer's code.
            Dim where As String = String.Format(" and a.C04={0}", SqlInsert(TxtA01.Text, False))

            oForm.gHelp("", False, False, False, False, False, "", where)

        Catch ex As Exception

        Finally
            Fun_Days.sub_FormLoadMose(False)

        End Try

    End Sub


    Private Sub LinkLabQun_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabQun.LinkClicked
        If TxtA01.Text.Trim = "" Then Return

        Fun_Days.sub_FormLoadMose(True)

        Try

            Dim oForm2 As frmQuotation = New frmQuotation
            Dim where As String = String.Format(" and a.C04={0}", SqlInsert(TxtA01.Text, False))
            oForm2.gHelp("", False, True, True, where)
            ' Unlike the order link, this handler closes and disposes the quotation form itself
            ' once gHelp returns.
            oForm2.Close()
            oForm2.Dispose()

        Catch ex As Exception

        Finally
            Fun_Days.sub_FormLoadMose(False)

        End Try
    End Sub

    Private Sub LinkLabSale_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabSale.LinkClicked
        ' Opens the sale form without any customer code, so it works even when TxtA01 is empty.
        Dim obj As frmDailySale = New frmDailySale
        obj.Owner = Me
        obj.ShowDialog()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        panOut2.Visible = False
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' panOut2 opens only when a customer is loaded. Button7 hides it again.
        If TxtA01.Text <> "" Then
            panOut2.Visible = True
        End If
    End Sub
End Class
