' Event handlers for the quotation form. Lookups and dialogs fill the form's text boxes, and some
' handlers then recompute totals through SamMoney or reload the bound rows. TxtC79 receives the
' third field of the TBA116 lookup, and LinkLabel3 later reads it as the decimal passed to
' SaleItemAdd and offtable. Tax mode is kept in the shared field PuC21 ("A" or "B"), which is set
' before SamMoney runs. Printing picks one of three Excel routines, and the input dialog handler
' refills mydt1 and shows its last row.
Imports PubLogic
Imports System.Data
Imports System.Drawing.Printing
Imports EzTooL.Fun_App
Imports EzTooL.Funeinvoice
Imports EzTooL.Fun_FrmFile
Imports EzTooL.Lcls_myRS
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_App6
Imports EzTooL.Fun_App2
Imports EzTooL.Fun_AppSale
Imports EzTooL.Fun_frmAuto
Imports EzTooL.Fun_App10

Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    Private Sub TxtC78_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC78.DoubleClick
        Dim hlpTable As String = "TBA116" 'helpTable, 
        Dim no As String = "COL3" 'helpTable所須回傳之欄位
        Dim strWherehlpSQL As String = "" 'helpTable所須條件
        Dim strOrderhlpSQL As String = "" 'helpTable排序所須之欄位
        Dim strFilterhlpSQL As String = "" 'helpTable排序所須之欄位
        Dim strCoHlpFilter As String = "" 'helpTable排序所須之欄位

        Dim bolDesc As Boolean '=false 由小到大排序(asc)
        bolDesc = True ' 由大到小排序(desc)
        ' GetHelp returns the chosen row as one string with fields joined by "|_|". bolDesc True
        ' asks for descending order, and the blank check below skips the update when nothing comes
        ' back.
        Dim rtn As String : rtn = ShowHelp.GetHelp(hlpTable, no, strWherehlpSQL, strOrderhlpSQL, strFilterhlpSQL, strCoHlpFilter, bolDesc, Nothing, "", "")
        If Not rtn.Trim = "" Then
            Dim aryTemp() As String
            ' Indexes 0 to 2 are read without a length check, so the COL3 lookup must yield at
            ' least three fields. The second field gets the rate suffix on the link label.
            aryTemp = Split(rtn, "|_|")
            TxtC78.Text = aryTemp(0)
            LinkC37.Text = aryTemp(1) & "匯率"
            TxtC79.Text = aryTemp(2)
        End If
    End Sub

    Public Sub subShowC45()
        ' SelectedItem(1) reads the second column of the bound item as the caption. An empty
        ' caption hides Label28.
        LabC45.Text = Me.ComboC45.SelectedItem(1)
        If LabC45.Text = "" Then
            Label28.Visible = False
        Else
            Label28.Visible = True
        End If

        '---- 帶出匯率(操作匯率) -----
        If Me.ComboC45.SelectedValue = "1" Or Me.ComboC45.SelectedValue = "3" Or Me.ComboC45.SelectedValue = "5" Then
            linkC45.Visible = False : linkQry.Visible = True
            If Me.ComboC45.SelectedValue = "5" Then
                linkQry.Visible = False
            End If
        Else
            linkC45.Visible = True : linkQry.Visible = False
        End If

    End Sub

    Private Sub LinkC37_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkC37.LinkClicked
        Dim frm As New frmPhraseAll2
        frm.Owner = Me
        frm.lblAcc.Text = AppCode.C67_Honsum
        frm.ShowDialog()
    End Sub
    Private Sub subDayEND()
        Dim ts As String : ts = ""
        If IsNumeric(TxtC58.Text.Trim) = True Then
            If IsDate(TxtC53.Text) Then
                ' The day count is added to the start date and formatted yyyy/MM/dd, so a count of
                ' 30 gives the date 30 days later. A non-numeric count or an invalid date leaves
                ' the label without a due date.
                ts = Fun_Days.FormatDay(DateAdd(DateInterval.Day, CDBL_X(TxtC58.Text), CDate(TxtC53.Text)), "yyyy/MM/dd")
                LabeC58.Text = Fun_frmAuto.fw(String.Format("日後到期,到期日{0}", ts))
            Else
                LabeC58.Text = "日後到期"
            End If
        Else
            LabeC58.Text = "日後到期"
        End If
    End Sub
    Private Sub TxtC58_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC58.KeyUp
        subDayEND()
    End Sub
    Private Sub TimerFIX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerFIX.Tick
        ' The timer fires once: its first tick turns it off again, one interval after LinkLabel3
        ' enables it.
        TimerFIX.Enabled = False
    End Sub
    Private Sub cmdPrndef_Click(sender As Object, e As System.EventArgs)

        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim rtn_Exl As String : rtn_Exl = ""
        Dim mySheets As String : mySheets = ""
        Dim prtfile As String : prtfile = ""
        Dim Err_obj As Boolean = False
        Dim rpName = "TBB009Q"

        ' The call with True is paired with the Finally call that passes False, so the form is
        ' reset even when a print routine fails.
        sub_FormLoadMose(True)
        Try
            Dim gte2 As New Boolean
            ' A True result uses the NPOI routine. Otherwise gte2, as left by that call, chooses
            ' fun_Exceldefprn3 over fun_Exceldefprn2.
            If pub_套印跑法(rpName, gte2) Then '套印excel 的
                If Not fun_Exceldefprn2_Npoi(rpName, TxtA01.Text, True, mySheets, prtfile, Err_obj, rtn_Exl) Then
                    ' A False return becomes an exception carrying the routine's message, so the
                    ' Catch reports it through ShowMsg.
                    Err.Description = rtn_Exl : Err.Raise(1)
                End If
            Else
                If gte2 Then '代表另外一種
                    If Not fun_Exceldefprn3(rpName, TxtA01.Text, True, mySheets, prtfile, Err_obj, rtn_Exl) Then
                        Err.Description = rtn_Exl : Err.Raise(1)
                    End If
                Else
                    If Not fun_Exceldefprn2(rpName, TxtA01.Text, True, mySheets, prtfile, Err_obj, rtn_Exl) Then
                        Err.Description = rtn_Exl : Err.Raise(1)
                    End If
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
        ' This check sits after the Try, so the report's afrmTExcel help still opens when printing
        ' failed.
        If Err_obj Then
            Dim frm As New afrmTExcel
            frm.gHelp(rpName)
            frm.Close() : frm.Dispose()
        End If


    End Sub

    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' Skipped while myDataFlag is 1 or 2, or when TxtA01 is blank.
        If myDataFlag = 1 Or myDataFlag = 2 Then Exit Sub
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim stGetStr As String : stGetStr = TxtC03.Text
        Dim frm As New frmMessage
        frm.Owner = Me
        ' stGetStr goes to gHelp and is read back. TxtC03 and the last-editor label change only
        ' when gHelp returns True.
        If frm.gHelp(TxtA01.Text, stGetStr, "4") Then
            TxtC03.Text = stGetStr
            LabEditEND.Text = fun_User最後修改者資訊(Fun_Days.AdoConn1, "3", TxtA01.Text.Trim, "")
        End If
        frm.Close() : frm.Dispose()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim QQ() As String = Nothing
        Dim YY() As String = Nothing
        Dim stEmp As String = Fun_App10.Trim(TxtC04.Text)
        Dim frm As New frmDailySaleSaleCode2
        frm.Owner = Me
        '傳回業務員姓名與代號
        If frm.gHelp(QQ, YY, "1", "", "", False, False, "2", "", Me.Name) = True Then
            Me.Refresh()

            Dim addErr As Boolean = False
            ' The picked codes in QQ are added to mydt3 and DataGridView2 using TxtC79 as the
            ' rate. CDec throws if that box is blank or not numeric.
            Call SaleItemAdd(QQ, mydt3, ComboC05, DataGridView2, 1, dx_house, Me, False, addErr, "", CDec(TxtC79.Text.Trim), "", ComboC63.SelectedValue, "", 1, 0, "", "", "", False, False, False)
            '相同的業務員名稱不可重複選取，且只從第一筆後新增資料列
            Call offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, CStr(ComboC63.SelectedValue), CDec(TxtC79.Text.Trim))
            ' Totals are recomputed only after both tables are updated. The grid colours and
            ' header sums then read the new rows.
            Call SamMoney(True, True, True)
            '-------課程顏色
            Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
            getGVHeadSum(Me.DataGridView2, mydt3, True, 2, 3, 4, True, Nothing, False)
            '----------
            Timer1.Enabled = True : TimerFIX.Enabled = True

        End If
    End Sub

    Private Sub LinkTax3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        ' A zero in Txttax3 leaves the tax mode unchanged.
        If CDBL_X(Txttax3.Text) = 0 Then Exit Sub
        Select Case True
            ' When TxtC15 equals Txttax3, the mode switches to B (tax added) and Txttax2 becomes
            ' editable. Any difference switches it to A (tax included) and locks Txttax2. PuC21
            ' changes before SamMoney so the recalculation uses the new mode.
            Case CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text)
                LinkTax3.Text = Fun_frmAuto.fw("稅額外加總計") : PuC21 = "B" : SamMoney(False, True, True)
                LinkTax2.Visible = True : Labeltax2.Visible = False : Txttax2.ReadOnly = False
            Case Else
                LinkTax3.Text = Fun_frmAuto.fw("稅額內含總計") : PuC21 = "A" : SamMoney(False, True, True)
                LinkTax2.Visible = False : Labeltax2.Visible = True : Txttax2.ReadOnly = True
        End Select
    End Sub
    Private Sub cmdInput_Click(sender As Object, e As System.EventArgs) Handles cmdInput.Click
        Dim frm As New frmQuotationEnInput
        frm.Owner = Me
        frm.ShowDialog()
        Try
            ' The reload runs after the modal dialog closes. mydt1 is cleared first so the refill
            ' does not append duplicates, and MoveLast then shows the last row of the result.
            mydt1.Clear()
            mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.MoveLast() : myRS.ResetBindings(False)
            Call subShowData(True, False)
        Catch ex As Exception
        Finally
            Application.DoEvents()
        End Try
    End Sub
End Class
