' Drives the payment side of this form: it spreads a typed payment amount across the rows in mydt,
' loads open allowance amounts and one prepaid balance for the C02 codes found there, and keeps a
' list of cheques in mydt6. Most handlers change one of the shared DataTables (mydt, mydt3, mydt6)
' or an amount box and then call SamMoney so the totals on the form are recalculated. sub_預付貨款抵扣
' reads mydt3 and only proceeds when it holds no real allowance row, so its result depends on
' whether count_return has filled that table. Combo choices and tab switches only change which
' bank account, fields and tab pages are shown.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DorroVia.Common.FrmSaleData
Imports DorroVia.Common.Fun.FunSalePay


Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

    '抓自動折讓

    '將除佣發票放入折讓選項
    Private Sub count_return()
        ' With no rows in mydt there is nothing to match against, so mydt3 and its grid are left
        ' as they were.
        If mydt.Rows.Count = 0 Then
            Exit Sub
        End If


        Dim strIN_A01 As String = "" '應付帳款主檔
        ' tb_to_colstr builds the IN-list of C02 values from mydt; an empty result or a bare pair
        ' of quotes means there is no usable code, and the query is skipped.
        strIN_A01 = tb_to_colstr(mydt, "C02", True)

        If strIN_A01 = "" Or strIN_A01 = "''" Then Exit Sub

        Dim StrCC As String = ""
        ' The open amount C11-C12 is returned twice, as C11 and as defC11, so each grid row
        ' carries a second copy of it; only rows whose remainder is above zero are fetched.
        StrCC = "Select 'DL' as G3D,a.A01,a.C01,(a.C11-a.C12) as C11,"
        StrCC += Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02,(a.C11-a.C12) as defC11"
        StrCC += " from TBB016 a left join TBA006 b on a.C02=b.A01"
        StrCC += " where a.C02 in (" & strIN_A01 & ") and (a.C11-a.C12)>0"

        ' When ComboC18 has a value, rows are further limited to those whose C13 equals it.
        If Fun_App10.Trim(ComboC18.SelectedValue) <> "" Then
            StrCC += String.Format(" and a.C13={0}", SqlInsert(ComboC18.SelectedValue, False))
        End If

        Dim dt3 As New DataTable
        Fun_GetData(AdoConn1, StrCC, dt3, False)

        ' mydt3 is rebuilt from scratch on every call, so earlier allowance rows are dropped even
        ' when the new query returns nothing.
        Call mydt3.Rows.Clear()

        Dim NewDr As DataRow
        For k = 0 To dt3.Rows.Count - 1
            NewDr = mydt3.NewRow
            NewDr.Item("G3D") = "DL"
            NewDr.Item("A01") = dt3.Rows(k).Item("A01").ToString()
            NewDr.Item("C01") = dt3.Rows(k).Item("C01").ToString()
            NewDr.Item("C11") = dt3.Rows(k).Item("C11").ToString()
            NewDr.Item("C02N") = dt3.Rows(k).Item("C02N").ToString()
            NewDr.Item("C02") = dt3.Rows(k).Item("C02").ToString()
            NewDr.Item("defC11") = dt3.Rows(k).Item("defC11").ToString()
            mydt3.Rows.Add(NewDr)
        Next

        ' With results the form switches to the second tab page; with none a single placeholder
        ' row with blank codes and zero amounts is added, which is the state sub_預付貨款抵扣 treats as
        ' having no allowance.
        If mydt3.Rows.Count > 0 Then
            TabControl1.SelectedIndex = 1
        Else
            Dim NewDr2 As DataRow
            NewDr2 = mydt3.NewRow
            NewDr2.Item("G3D") = "DL"
            NewDr2.Item("A01") = ""
            NewDr2.Item("C01") = ""
            NewDr2.Item("C11") = 0
            NewDr2.Item("C02N") = ""
            NewDr2.Item("C02") = ""
            NewDr2.Item("defC11") = 0
            mydt3.Rows.Add(NewDr2)
        End If
        DataGridView3.DataSource = mydt3
        DataGridView3.Refresh()

        DataGridView3.ClearSelection()
        ' Column 1 of the last row is selected; this cannot fail on an empty grid because mydt3
        ' holds at least one row at this point.
        DataGridView3(1, DataGridView3.Rows.Count - 1).Selected = True

        DataGridView3.DefaultCellStyle.SelectionBackColor = SelectColor

        Call SamMoney(True, 0) '算算有沒有總額

    End Sub
    Private Sub sub_預付貨款抵扣()
        ' The prepaid offset runs only when the connection's PuC836 setting is "A".
        If AdoConn1.PuC836 = "A" Then
        Else
            Exit Sub
        End If

        ' Continues only when mydt3 is empty or holds just the blank placeholder from
        ' count_return; two or more rows, or one row with a non-blank A01, exit here. Example: one
        ' row with A01 "" passes, one row with any code exits.
        If mydt3.Rows.Count > 0 Then
            If mydt3.Rows.Count >= 2 Then
                Exit Sub
            Else
                If Fun_App10.Trim(mydt3.Rows(0).Item("A01")) <> "" Then
                    Exit Sub
                End If

            End If
        End If
        ' my預付自動折抵 turns the automatic prepaid offset off when False.
        If my預付自動折抵 = False Then
            Exit Sub
        End If

        Dim S004 As String = ""
        ' S004 is the IN-list that tb_in_ck_取值 builds from mydt using the SV and C02 columns; SV
        ' is the mark btnPM_Click sets to "V". A blank list means nothing to look up.
        S004 = tb_in_ck_取值(mydt, "SV", "C02")

        If S004.Trim = "" Then
            Exit Sub
        End If

        Dim Mr_exe As String = ""
        Dim StrCC As String = ""

        Dim dt7 As New DataTable
        ' Only the single open prepayment with the lowest C01 is taken, and its unused balance
        ' C06-C09, which must be above zero, is returned as C09.
        StrCC = "Select top 1 a.A01,a.C01"
        StrCC += ",(a.C06-a.C09) as C09"
        StrCC += "," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02"
        StrCC += " from TBB183 a left join TBA006 b on a.C02=b.A01"
        StrCC += " where a.C02 in(" & S004 & ")"
        StrCC += " and (a.C06-a.C09) > 0 order by a.C01" '排除沖過的
        dt7 = AdoConn1.GetDataTable(AdoConn1, StrCC, Mr_exe)
        If dt7.Rows.Count < 1 Then
            Exit Sub
        End If

        Dim strCode(0) As String
        ' The five values are joined with "|~|" in the order A01, C01, balance, name, C02, and
        ' passed as the only element of the array Sale_預付貨款 receives.
        strCode(0) = Fun_App10.Trim(dt7.Rows(0).Item("A01")) & "|~|"
        strCode(0) += Fun_App10.Trim(dt7.Rows(0).Item("C01")) & "|~|"
        strCode(0) += Fun_App10.Trim(dt7.Rows(0).Item("C09")) & "|~|"
        strCode(0) += Fun_App10.Trim(dt7.Rows(0).Item("C02N")) & "|~|"
        strCode(0) += Fun_App10.Trim(dt7.Rows(0).Item("C02"))

        Call Sale_預付貨款(strCode)

        TabControl1.SelectedIndex = myTab_1_Index_預付貨款

    End Sub
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Pages 1, 2 and 8 are first put back into TabControl1, so a page removed on an earlier
        ' switch comes back when the first index is chosen again.
        TabPage1.Parent = TabControl1
        TabPage2.Parent = TabControl1
        TabPage8.Parent = TabControl1

        ' The C12 and C15 inputs and their labels are visible only on the first page of
        ' TabControl2.
        If TabControl2.SelectedIndex = 0 Then
            Label10.Visible = True
            TxtC12.Visible = True
            LabelCUSMSG.Visible = True

            LabC15.Visible = True
            TxtC15.Visible = True
            LinkLabC15.Visible = True
        Else
            Label10.Visible = False
            TxtC12.Visible = False
            LabelCUSMSG.Visible = False

            LabC15.Visible = False
            TxtC15.Visible = False
            LinkLabC15.Visible = False
        End If


        ' Setting Parent to Nothing takes a page out of TabControl1; indices 1, 2 and 3 all hide
        ' pages 2 and 8.
        If TabControl2.SelectedIndex = 1 Then
            TabPage2.Parent = Nothing
            TabPage8.Parent = Nothing
        ElseIf TabControl2.SelectedIndex = 2 Then
            TabPage2.Parent = Nothing
            TabPage8.Parent = Nothing
        ElseIf TabControl2.SelectedIndex = 3 Then
            TabPage2.Parent = Nothing
            TabPage8.Parent = Nothing
        End If

    End Sub


    Private Sub btnPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPay.Click
        ' With an empty table the payment panel is not opened.
        If mydt.Rows.Count <= 0 Then
            Exit Sub
        End If

        panPay.Visible = True

        Dim TempMoney As Double = 0
        Dim i As Integer

        txtM.Focus()

        ' Proposes the sum of column 6 over all rows, e.g. 1000, 800 and 300 give 2100; the text
        ' is then fully selected so typing replaces it.
        For i = 0 To mydt.Rows.Count - 1
            TempMoney += CDbl(mydt.Rows(i).Item(6).ToString.Trim)
        Next

        txtM.Text = FormatRound(TempMoney, False, False)
        txtM.Select(0, Len(txtM.Text))
    End Sub
    Private Sub btnBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBC.Click
        panPay.Visible = False
    End Sub

    Private Sub btnPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPM.Click
        If mydt.Rows.Count <= 0 Then
            Exit Sub
        End If

        If Not IsNumeric(txtM.Text) Then
            MsgBox_fw(fw("本次付款，請輸入數值！"), MsgBoxStyle.OkOnly, "")
            txtM.Text = 0
            Exit Sub
        End If

        ' A zero or negative amount leaves the rows and the panel as they are.
        If CDBL_X(txtM.Text) <= 0 Then

        Else
            Dim TempMoney As Double = 0
            Dim i As Integer


            TempMoney = CDBL_X(txtM.Text)

            ' The button is disabled while the loop runs so it cannot be pressed again
            ' mid-allocation.
            btnPM.Text = fw("請稍後...")
            btnPM.Enabled = False

            ' Allocates in mydt row order: each row whose column 6 fits in what remains is paid in
            ' full into column 7 and marked "V", the first row that does not fit gets the
            ' remainder, and later rows are unmarked with 0. Example: 1500 over 1000, 800 and 300
            ' gives 1000, 500 and 0.
            For i = 0 To mydt.Rows.Count - 1

                ' A row whose column 6 is zero or less also passes this test, so it is still
                ' marked after the amount is used up.
                If CDBL_X(mydt.Rows(i).Item(6).ToString) <= TempMoney Then
                    mydt.Rows(i).Item("SV") = "V"

                    '20170328
                    DGV1.Rows(i).DefaultCellStyle.ForeColor = GridSelectColor
                    ' Row i of DGV1 is recoloured for row i of mydt, so the grid and the table are
                    ' expected to stay in the same order.
                    DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = GridSelectColor

                    mydt.Rows(i).Item(7) = mydt.Rows(i).Item(6).ToString

                    Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢
                    TempMoney -= CDBL_X(mydt.Rows(i).Item(6).ToString)
                ElseIf TempMoney <> 0 Then
                    mydt.Rows(i).Item("SV") = "V"

                    '20170328
                    DGV1.Rows(i).DefaultCellStyle.ForeColor = GridSelectColor
                    DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = GridSelectColor
                    mydt.Rows(i).Item(7) = FormatRound(TempMoney, False, False)
                    Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢
                    TempMoney = 0
                Else
                    mydt.Rows(i).Item("SV") = ""

                    '20170328
                    DGV1.Rows(i).DefaultCellStyle.ForeColor = GridUnSelectColor
                    DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
                    mydt.Rows(i).Item(7) = 0
                    Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢
                End If
                ' Progress shows the zero-based index over the last index, e.g. "4 / 9" for the
                ' fifth of ten rows.
                LabelCOUNT1.Text = i.ToString & " / " & (mydt.Rows.Count - 1).ToString
                LabelCOUNT1.Refresh()
            Next

            '抓自動折讓
            If CDbl(TxtC02.Text) = leTemp1 - leTemp5 Then
                ' Reached when TxtC02 already holds leTemp1 - leTemp5, so a repeated confirm
                ' toggles it back to 0; otherwise it is set to that difference.
                TxtC02.Text = "0"
            Else
                TxtC02.Text = leTemp1 - leTemp5
            End If

            Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢

            LabelCOUNT1.Text = ""
            btnPM.Text = fw("確定")
            btnPM.Enabled = True
            panPay.Visible = False


        End If
    End Sub
    Private Sub txtM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtM.KeyPress
        If txtM.Text.Trim <> "" Then
            ' Only Enter (character 13) on non-blank text submits; other keys type normally.
            If e.KeyChar = Chr(13) Then
                If Not IsNumeric(txtM.Text) Then
                    MsgBox_fw(fw("本次付款，請輸入數值！"), MsgBoxStyle.OkOnly, "")
                    txtM.Text = 0
                    Exit Sub
                Else
                    ' The confirm handler is called directly so Enter goes through the same checks
                    ' and allocation as the button.
                    Call btnPM_Click(btnPM, System.EventArgs.Empty)
                End If

            End If

        End If
    End Sub

    Private Sub DGV1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV1.KeyDown
        ' key_shift is one flag shared by the DGV1, DGV4 and DGV5 handlers and is True while Shift
        ' is held.
        If e.Shift = True Then
            key_shift = True  '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
        End If
    End Sub

    Private Sub DGV1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV1.KeyUp
        ' The flag is cleared only once a key-up event arrives without Shift among its modifiers.
        If e.Shift = False Then '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
            key_shift = False '放開時才打souce
        End If
        Exit Sub
    End Sub
    Private Sub DGV4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV4.KeyDown
        If e.Shift = True Then
            key_shift = True  '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
        End If

    End Sub

    Private Sub DGV4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV4.KeyUp
        If e.Shift = False Then '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
            key_shift = False '放開時才打souce
        End If


        Exit Sub

    End Sub

    Private Sub DGV5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV5.KeyDown
        If e.Shift = True Then
            key_shift = True  '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
        End If
    End Sub

    Private Sub DGV5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV5.KeyUp
        If e.Shift = False Then '使用shift選欄位時，會一併亂選到其它選項,所以要設一個旗號
            key_shift = False '放開時才打souce
        End If
        Exit Sub
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Exits only when all four tables are empty; a row in any one of them allows a cheque to
        ' be added.
        If mydt.Rows.Count <= 0 And
            mydt4.Rows.Count <= 0 And
            mydt5.Rows.Count <= 0 And
            mydtDV6.Rows.Count <= 0 Then

            Exit Sub
        End If
        Dim SayMsg As String = ""
        Try
            ' The cheque number is normalised by upDatafineName and written back to the box before
            ' it is checked.
            TxtG6A02.Text = upDatafineName(TxtG6A02.Text, 1)

            ' Numbers of six characters or fewer are rejected; Err.Raise jumps to the Catch, which
            ' shows Err.Description.
            If TxtG6A02.Text.Trim.Length <= 6 Then
                Err.Description = "支票號碼至少,6碼以上。"
                Err.Raise(1)

            End If
            ' The effective date C03 is forced to the cash date C04 before validation.
            TxtG6C03.Text = TxtG6C04.Text
            ' Each check appends its message text; any non-blank result is raised as one combined
            ' error.
            SayMsg += ChackDay(TxtG6C04.Text, "兌現日期", True)
            SayMsg += ChackNumeric(TxtG6C08.Text, "金額", 10, True)
            SayMsg += ChackDatafineName(TxtG6A02.Text, "支票號碼", 1)

            If SayMsg.Trim <> "" Then
                Err.Description = SayMsg
                Err.Raise(1)
            End If
            Dim dt6 As New DataTable
            ' The duplicate check filters a copy, so the default view of mydt6 itself is not
            ' changed.
            dt6 = mydt6.Copy

            dt6.DefaultView.RowFilter = String.Format("A02={0}", SqlInsert(TxtG6A02.Text, False))

            If dt6.DefaultView.Count >= 1 Then
                Err.Description = "【支票號碼】" & vbCrLf2 & "不可重複"
                Err.Raise(1)
            End If

            dt6.Clear()

            ' The number is stored upper-cased and the amount parsed with CDBL_X.
            Dim rowNew As DataRow = mydt6.NewRow
            rowNew.Item("G6D") = "DL"
            rowNew.Item("A02") = TxtG6A02.Text.ToUpper     '支票  A02
            rowNew.Item("C03") = TxtG6C03.Text.Trim       '帳款生效日  C03
            rowNew.Item("C04") = TxtG6C04.Text.Trim        'C04
            rowNew.Item("C08") = CDBL_X(TxtG6C08.Text)  '金額  C08
            mydt6.Rows.Add(rowNew)

            ' Inputs are cleared only after a successful add; on an error they keep what was
            ' typed.
            TxtG6A02.Text = ""   '支票  A02
            TxtG6C03.Text = ""       '帳款生效日  C03
            TxtG6C04.Text = ""          'C04
            TxtG6C08.Text = ""    '金額  C08

            Call SamMoney(True, 0)   '算算有沒有總額

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub DataGridView6_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellContentClick
        ' Header clicks and an empty grid are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView6.RowCount <= 0 Then Exit Sub
        If DataGridView6.CurrentCell.RowIndex < 0 Then Exit Sub
        ' Column 0 acts as the delete button, and the confirmation shows the cheque number and
        ' amount.
        If e.ColumnIndex = 0 Then

            If MsgBox_fw(MBastIn.LanguageText("1219", "") & vbCrLf &
                            "支票號碼:" & mydt6.Rows(e.RowIndex).Item("A02").ToString.Trim & "，" &
                                "[" & mydt6.Rows(e.RowIndex).Item("C08").ToString.Trim & "]", MsgBoxStyle.OkCancel, "") = vbOK Then
                ' The row is removed by the grid's row index, which assumes DataGridView6 lists
                ' mydt6 rows in the same order.
                mydt6.Rows.RemoveAt(e.RowIndex)

                Call SamMoney(False, 0)   '算算有沒有總額
            End If
        End If

    End Sub
    '抓自動折讓
    Private Sub TxtC04_DoubleClick(sender As Object, e As EventArgs) Handles TxtC04.DoubleClick
        ' TxtC02 is zeroed first so the difference is never held in both boxes; TxtC04 then
        ' toggles between 0 and leTemp1 - leTemp5, e.g. 5000 and 1200 give 3800 and a second
        ' double-click gives 0.
        TxtC02.Text = "0"
        If CDbl(TxtC04.Text) = leTemp1 - leTemp5 Then
            TxtC04.Text = "0"
        Else
            TxtC04.Text = leTemp1 - leTemp5
        End If
        Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢
    End Sub

    Private Sub TxtG6C04_DoubleClick(sender As Object, e As EventArgs) Handles TxtG6C04.DoubleClick
        ' The picked cash date is mirrored into C03, as Button5 does when the cheque is added.
        TxtG6C04.Text = SelectDate(TxtG6C04.Text, "", False, False, False)
        TxtG6C03.Text = TxtG6C04.Text

    End Sub

    Private Sub TxtG6C03_Click(sender As Object, e As EventArgs) Handles TxtG6C03.Click
        ' C03 can be picked on its own, but Button5 overwrites it with C04 when the cheque is
        ' added.
        TxtG6C03.Text = SelectDate(TxtG6C03.Text, "", False, False, False)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Resets the amount boxes to 0, empties the tables, redraws the grids and recalculates so
        ' the totals match the empty state.
        TxtC09.Text = ""
        TxtC02.Text = "0"
        TxtC03.Text = "0"
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        TxtC13.Text = "0"
        TxtC15.Text = "0"
        mydt.Clear()
        mydt4.Clear()
        mydt5.Clear()
        Call ShowGridDV6()
        Call ShowGrid2()
        Call mydt3.Clear()
        Call ShowGrid6()
        mydt7.Clear()
        Call SamMoney(False, 0)  '沒有條件每像打一筆就算算總數,60000筆明顯速度太慢
    End Sub

    Private Sub LabC05_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabC05.LinkClicked
        ' The bank maintenance form is shown modally; the account list is reloaded only after it
        ' closes so edits there are picked up.
        Dim tb As New frmBank
        tb.ShowDialog()
        tb.Close()
        tb.Dispose()

        ' The current choice is kept as a string (& "" turns Nothing into an empty string) and
        ' restored after the reload, so it survives if its code is still in the list.
        Dim tempStr As String = CStr(ComboC05.SelectedValue & "")
        Dim ComboS As String = ""
        ComboS = "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''" '只顯示啟用的
        Call ComboLists(ComboC05, ComboS, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboC05.SelectedValue = tempStr
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' On TabPage6 the bank label reads as the bank the cheque belongs to; on any other page it
        ' reads as the paying bank.
        If TabControl1.SelectedTab.Name = "TabPage6" Then
            LabC05.Text = fw("支票所屬銀行")
            LabC05.Refresh()
        Else
            LabC05.Text = fw("付款銀行")
            LabC05.Refresh()
        End If
    End Sub

    Private Sub lkSort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' Tag toggles between an empty string and " Desc", and the text shows Z~A for the
        ' descending state.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序方式Z~A")

        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序方式A~Z")
        End If
    End Sub


    Private Sub ComboC18_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC18.SelectionChangeCommitted
        ' Selects in ComboC05 the first enabled TBA166 account by A01 whose C06 equals the chosen
        ' value; a blank choice clears ComboC05.
        If Fun_App10.Trim(ComboC18.SelectedValue) <> "" Then
            Dim aa As String

            Dim SQL As String = ""

            SQL = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC18.SelectedValue, False))
            aa = AdoConn1.GetData(AdoConn1, SQL, False)
            ComboC05.SelectedValue = aa
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

    Private Sub ComboC43_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC43.SelectionChangeCommitted
        ' Same account lookup as for ComboC18, driven by ComboC43.
        If Fun_App10.Trim(ComboC43.SelectedValue) <> "" Then
            Dim aa As String

            Dim SQL As String = ""
            SQL = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC43.SelectedValue, False))
            aa = AdoConn1.GetData(AdoConn1, SQL, False)
            ComboC05.SelectedValue = aa
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

    Private Sub ComboC09_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC09.SelectionChangeCommitted
        ' Same account lookup as for ComboC18, driven by ComboC09.
        If Fun_App10.Trim(ComboC09.SelectedValue) <> "" Then
            Dim aa As String

            Dim SQL As String = ""
            SQL = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC09.SelectedValue, False))
            aa = AdoConn1.GetData(AdoConn1, SQL, False)
            ComboC05.SelectedValue = aa
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub


    Private Sub ComboC04_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC04.SelectionChangeCommitted
        ' Same account lookup as for ComboC18, driven by ComboC04.
        If Fun_App10.Trim(ComboC04.SelectedValue) <> "" Then
            Dim aa As String

            Dim SQL As String = ""
            SQL = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC04.SelectedValue, False))
            aa = AdoConn1.GetData(AdoConn1, SQL, False)
            ComboC05.SelectedValue = aa
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub
End Class
