' Sums the return, deposit and other-income tables into their labels and routes Enter keys, tab
' changes and the date check box to searches and layout changes. It also loads the open lines for
' the documents in mydt into DataGridView3, spreads one payment amount over the rows of mydt in
' row order, and keeps a list of cheques in mydt5. The DataTables mydt and mydt3 to mydt7 are form
' fields shared across the partial class. Most edits end by calling SamMoney, and
' Fun_App.key_shift is shared state set by the grid key events.
Imports System.Management
Imports System.Data.SqlClient
Imports ZXing
Imports ZXing.QrCode
Imports BarcodeLib
Imports System.Web.HttpUtility

Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    '設定小記金額
    Private Sub subGpdtB()


        '商品異動
        If mydt4.Rows.Count > 0 Then
            ' Grouping by the constant key "" puts every row into one group, so the query yields a
            ' single row whose Amt is the sum of all Amt values. For example, 100 and 250.5 give
            ' one row with Amt 350.5, and the loop sets the label once.
            Dim groupByClass As Object = From k As DataRow In mydt4.Rows Group k By SV = "" Into g = Group, Amt = Sum(Convert.ToDouble(k("Amt"))) Select SV, Amt
            For Each row As Object In groupByClass
                lblSumMB.Text = Fun_frmAuto.fw("應退：") & Fun_Days.FormatRound(row.Amt, False, False)
            Next

        Else
            ' With no rows the label is blanked instead of showing a zero total.
            lblSumMB.Text = ""
        End If


    End Sub
    '設定小記金額
    Private Sub subGp訂金應收()


        '訂金收款
        If mydt6.Rows.Count > 0 Then
            ' Same single-group sum as the return subtotal, over the deposit table mydt6.
            Dim groupByClass As Object = From k As DataRow In mydt6.Rows Group k By SV = "" Into g = Group, Amt = Sum(Convert.ToDouble(k("Amt"))) Select SV, Amt
            For Each row As Object In groupByClass
                Lab訂金應收.Text = Fun_frmAuto.fw("應收：") & Fun_Days.FormatRound(row.Amt, False, False)
            Next

        Else
            Lab訂金應收.Text = ""
        End If
    End Sub
    '設定小記金額
    Private Sub subGp其他收入()


        '其他收入
        If mydt7.Rows.Count > 0 Then
            ' Same single-group sum, over the other-income table mydt7.
            Dim groupByClass As Object = From k As DataRow In mydt7.Rows Group k By SV = "" Into g = Group, Amt = Sum(Convert.ToDouble(k("Amt"))) Select SV, Amt
            For Each row As Object In groupByClass
                Lab_其他收入.Text = Fun_frmAuto.fw("應收：") & Fun_Days.FormatRound(row.Amt, False, False)
            Next

        Else
            Lab_其他收入.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the Button3 search only when the keyword box holds non-blank text.
    ''' </summary>
    Private Sub txtKW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKW.KeyPress
        '搜尋
        If txtKW.Text.Trim <> "" Then
            If e.KeyChar = ChrW(Keys.Enter) Then Button3_Click(Button3, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the second keyword box, which runs the Button2 search.
    ''' </summary>
    Private Sub txtKW2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKW2.KeyPress
        '搜尋
        If txtKW2.Text.Trim <> "" Then
            If e.KeyChar = ChrW(Keys.Enter) Then Button2_Click(Button2, System.EventArgs.Empty)
        End If
    End Sub


    ''' <summary>
    ''' Setting Parent attaches or detaches a tab page, which is how pages are shown or hidden here.
    ''' TabPage4 belongs to TabControl2 only when PuC710 is "B".
    ''' </summary>
    Private Sub show_tap()
        TabPage2.Parent = TabControl1
        TabPage3.Parent = TabControl2

        If PuC710 = "B" Then
            TabPage4.Parent = TabControl2
        Else
            TabPage4.Parent = Nothing
        End If

        ' Label10 and TxtC12 are hidden whenever TabPage4 is the active page of TabControl2.
        If TabControl2.SelectedTab.Name = "TabPage4" Then
            Label10.Visible = False
            TxtC12.Visible = False
        Else
            Label10.Visible = True
            TxtC12.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads into mydt3 the TBB009R lines whose C33 matches an A01 in mydt and that still have an
    ''' amount left, then binds them to DataGridView3.
    ''' </summary>
    Private Sub sub_auto_return()
        If mydt.Rows.Count = 0 Then Exit Sub
        Dim sqlP As String = ""
        sqlP = Fun_App.tb_to_colstr(mydt, "A01", True)
        ' An empty key list, either "" or the quoted empty value "''", stops the load here and
        ' leaves mydt3 unchanged.
        If sqlP = "" Or sqlP = "''" Then Exit Sub

        Dim sql As String = ""

        ' C37 is returned as the remaining amount C37 - C38. The left join keeps lines with no
        ' TBA037 match, and their C04N name becomes an empty string.
        sql = "Select '' as SValue ,a.A01,a.C01,(a.C37-a.C38) as C37,"
        sql &= MLogin.Ft_IIF_Isnull("b.C02", "''") & " as C04N,a.C04"
        sql &= " from TBB009R a left join TBA037 b on a.C04=b.A01"
        sql &= " where a.C33 in (" & sqlP & ")"
        sql &= " and (a.C37-a.C38) > 0"

        ' The C43 filter applies only when a value is chosen in ComboC43.
        If Fun_App10.Trim(ComboC43.SelectedValue) <> "" Then
            sql &= String.Format(" and a.C43={0}", SqlInsert(ComboC43.SelectedValue, False))
        End If

        Dim mydt1 As New DataTable
        Call Fun_Days.Fun_GetData(AdoConn1, sql, mydt1, False)

        ' mydt3 is cleared before it is refilled, so its rows reflect only this query.
        mydt3.Rows.Clear()

        Dim mr1 As DataRow

        For i As Integer = 0 To mydt1.Rows.Count - 1
            mr1 = mydt3.NewRow
            mr1("G3D") = "DL"
            mr1("A01") = mydt1.Rows(i)("A01").ToString()
            mr1("C01") = mydt1.Rows(i)("C01").ToString()
            mr1("C37") = mydt1.Rows(i)("C37").ToString()
            mr1("C04N") = mydt1.Rows(i)("C04N").ToString()
            mr1("C04") = mydt1.Rows(i)("C04").ToString()
            mydt3.Rows.Add(mr1)
        Next
        ' With results, TabControl1 jumps to page index 1. With none, a blank placeholder row with
        ' amount 0 is added so the grid still has a row to select below.
        If mydt3.Rows.Count > 0 Then
            TabControl1.SelectedIndex = 1 '直接點擊清單
        Else
            Dim mr As DataRow
            mr = mydt3.NewRow
            mr("G3D") = "DL"
            mr("A01") = ""
            mr("C01") = ""
            mr("C37") = 0
            mr("C04N") = ""
            mr("C04") = ""
            mydt3.Rows.Add(mr)
        End If

        DataGridView3.DataSource = mydt3
        DataGridView3.Refresh()
        DataGridView3.ClearSelection()
        ' Column 1 of the last row is selected; the placeholder row makes sure this row exists.
        DataGridView3(1, DataGridView3.Rows.Count - 1).Selected = True
        DataGridView3.DefaultCellStyle.SelectionBackColor = SelectColor

        SamMoney(True, 0)
    End Sub


    ''' <summary>
    ''' Each change first reattaches pages 1, 2 and 9 to TabControl1, then removes pages 2 and 9
    ''' again for indexes 1 to 3, so those pages show only while index 0 is active.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        TabPage1.Parent = TabControl1
        TabPage2.Parent = TabControl1
        TabPage9.Parent = TabControl1

        ' TxtC12 and TxtC15, with their labels and link, are visible only on the first page.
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

        If TabControl2.SelectedIndex = 1 Then
            TabPage2.Parent = Nothing
            TabPage9.Parent = Nothing
        ElseIf TabControl2.SelectedIndex = 2 Then
            TabPage2.Parent = Nothing
            TabPage9.Parent = Nothing
        ElseIf TabControl2.SelectedIndex = 3 Then
            TabPage2.Parent = Nothing
            TabPage9.Parent = Nothing
        End If

    End Sub
    '========合併開窗付款設定  20150326 ===================================================

    Private Sub btnPay_Click(sender As Object, e As EventArgs) Handles btnPay.Click
        ' Opens the payment panel, prefilled with the sum of column 6 over all rows of mydt.
        If mydt.Rows.Count <= 0 Then Exit Sub

        panPay.Visible = True
        Dim Sum本次収款 As Double = 0
        txtM.Focus()

        For i As Integer = 0 To mydt.Rows.Count - 1
            ' Column 6 is read as text and converted to Double by +=, so a blank or non-numeric
            ' cell raises a conversion error here.
            Sum本次収款 += mydt.Rows(i).Item(6).ToString.Trim
        Next
        txtM.Text = Fun_Days.FormatRound(Sum本次収款, False, False)
        ' Selecting the whole text lets a typed amount replace the prefilled total.
        txtM.Select(0, Len(txtM.Text))
    End Sub

    Private Sub btnBC_Click(sender As Object, e As EventArgs) Handles btnBC.Click
        panPay.Visible = False
    End Sub

    ''' <summary>
    ''' Spreads the amount in txtM over the rows of mydt in row order. Each row it reaches gets SV =
    ''' "V" and its allocated part is written to column 7.
    ''' </summary>
    Private Sub btnPM_Click(sender As Object, e As EventArgs) Handles btnPM.Click
        If mydt.Rows.Count <= 0 Then Exit Sub

        If Not IsNumeric(txtM.Text) Then '------------------撿查格式是否是数值型态
            Fun_Days.MsgBox_fw(Fun_frmAuto.fw("本次收款，請輸入數值！"), MsgBoxStyle.OkOnly, "")
            txtM.Text = 0
            Exit Sub
        End If
        ' Zero or negative amounts end silently without changing any row.
        If CDBL_X(txtM.Text) <= 0 Then Exit Sub

        ' The button is disabled while rows are processed and restored at the end.
        btnPM.Text = Fun_frmAuto.fw("請稍後...")
        btnPM.Enabled = False

        Dim sumTotal As Double = CDBL_X(txtM.Text) '本次收款
        For i As Integer = 0 To mydt.Rows.Count - 1
            ' Example: column 6 holds 300, 500 and 200, and txtM is 600. Row 0 takes its full 300,
            ' leaving 300. Row 1 takes a partial 300, leaving 0. Row 2 is unmarked with 0. A row
            ' whose amount is 0 or less still meets this test after the money runs out.
            If CDBL_X(mydt.Rows(i)(6).ToString) <= sumTotal Then
                mydt.Rows(i)("SV") = "V"
                DGV1.Rows(i).DefaultCellStyle.ForeColor = Fun_Days.GridSelectColor
                DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = Fun_Days.GridSelectColor
                mydt.Rows(i)(7) = mydt.Rows(i)(6).ToString
                Call SamMoney(False, 0)
                sumTotal -= CDBL_X(mydt.Rows(i)(6).ToString)
            ElseIf sumTotal <> 0 Then
                mydt.Rows(i)("SV") = "V"
                DGV1.Rows(i).DefaultCellStyle.ForeColor = Fun_Days.GridSelectColor
                DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = Fun_Days.GridSelectColor
                mydt.Rows(i)(7) = Fun_Days.FormatRound(sumTotal, False, False)
                Call SamMoney(False, 0)  '最後一筆
                sumTotal = 0
            Else
                ' Rows past the used-up amount are unmarked and their allocation is reset to 0,
                ' which clears any earlier selection.
                mydt.Rows(i)("SV") = ""
                DGV1.Rows(i).DefaultCellStyle.ForeColor = Fun_Days.GridUnSelectColor
                DGV1.Rows(i).DefaultCellStyle.SelectionForeColor = Fun_Days.GridUnSelectColor
                mydt.Rows(i)(7) = 0
                SamMoney(False, 0)
            End If
            ' The progress counter shows the zero-based current index over the last index, e.g. 2
            ' / 4 for the third of five rows.
            LabelCOUNT1.Text = i.ToString & " / " & (mydt.Rows.Count - 1).ToString
            LabelCOUNT1.Refresh()
        Next

        ' TxtC02 toggles: if it already holds leTemp1 - leTemp5 it becomes 0, otherwise it is set
        ' to that difference. SamMoney then runs once more with the final values.
        If TxtC02.Text = leTemp1 - leTemp5 Then
            TxtC02.Text = "0"
        Else
            TxtC02.Text = leTemp1 - leTemp5
        End If
        Call SamMoney(False, 0)
        LabelCOUNT1.Text = ""
        btnPM.Text = Fun_frmAuto.fw("確定")
        btnPM.Enabled = True
        panPay.Visible = False

    End Sub

    ''' <summary>
    ''' Enter checks the amount before calling btnPM_Click, which repeats the numeric check and also
    ''' rejects amounts of 0 or less.
    ''' </summary>
    Private Sub txtM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtM.KeyPress
        If txtM.Text.Trim <> "" Then
            If e.KeyChar = ChrW(Keys.Enter) Then
                If Not IsNumeric(txtM.Text) Then
                    Fun_Days.MsgBox_fw(Fun_frmAuto.fw("本次收款，請輸入數值！"), MsgBoxStyle.OkOnly, "")
                    txtM.Text = 0
                    Exit Sub
                End If
                Call btnPM_Click(btnPM, System.EventArgs.Empty)
            End If
        End If
    End Sub


    Private Sub ckDate_CheckedChanged(sender As Object, e As EventArgs) Handles ckDate.CheckedChanged
        ' The caption names the date field in use: transaction date when checked, order date
        ' otherwise.
        If ckDate.Checked = True Then
            ckDate.Text = Fun_frmAuto.fw("交易日期")
            ckDate.ForeColor = Color.DarkBlue
        Else
            ckDate.Text = Fun_frmAuto.fw("訂單日期")
            ckDate.ForeColor = Color.Black
        End If
        ' A change seen while leLoadOK is False only sets the flag and skips the search. Every
        ' later change reruns the Button3 search in the new date mode.
        If leLoadOK = False Then
            leLoadOK = True
            Exit Sub
        End If
        Button3_Click(Button3, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' While DGV1, DGV4 or DGV7 has focus, the Shift state is kept in the shared Fun_App.key_shift
    ''' flag; the key-up handlers clear it once Shift is released.
    ''' </summary>
    Private Sub DGV1_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV1.KeyDown
        If e.Shift = True Then
            Fun_App.key_shift = True
        End If
    End Sub

    Private Sub DGV1_KeyUp(sender As Object, e As KeyEventArgs) Handles DGV1.KeyUp
        If e.Shift = False Then
            Fun_App.key_shift = False
        End If
    End Sub

    Private Sub DGV4_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV4.KeyDown
        If e.Shift = True Then
            Fun_App.key_shift = True
        End If
    End Sub

    Private Sub DGV4_KeyUp(sender As Object, e As KeyEventArgs) Handles DGV4.KeyUp
        If e.Shift = False Then
            Fun_App.key_shift = False
        End If
    End Sub

    Private Sub DGV7_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV7.KeyDown
        If e.Shift = True Then
            Fun_App.key_shift = True
        End If
    End Sub

    Private Sub DGV7_KeyUp(sender As Object, e As KeyEventArgs) Handles DGV7.KeyUp
        If e.Shift = False Then
            Fun_App.key_shift = False
        End If
    End Sub

    ''' <summary>
    ''' Adds one cheque row to mydt5. Each validation failure sets Err.Description and raises, so
    ''' control jumps to the Catch block, which shows that text and leaves the inputs as typed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If mydt.Rows.Count <= 0 And mydt4.Rows.Count <= 0 And mydt6.Rows.Count <= 0 And mydt7.Rows.Count <= 0 Then Exit Sub

        Dim sMSG As String = ""
        Try
            TxtG5A02.Text = ChackFun.upDatafineName(TxtG5A02.Text, 1)
            ' After normalisation the number must be longer than 6 characters, so a 6-character
            ' number is rejected too.
            If TxtG5A02.Text.Trim.Length <= 6 Then
                Err.Description = "支票號碼至少,6碼以上。"
                Err.Raise(1)
            End If
            ' The receipt date is overwritten with the cash date before validation.
            TxtG5C03.Text = TxtG5C04.Text   '兌現日期

            ' The three checks append to sMSG, so all problems appear together in one message.
            sMSG &= ChackFun.ChackDay(TxtG5C04.Text, "兌現日期", True)
            sMSG &= ChackFun.ChackNumeric(TxtG5C08.Text, "金額", G1ARWayN, True)
            sMSG &= ChackFun.ChackDatafineName(TxtG5A02.Text, "支票號碼", 1)

            If sMSG.Trim <> "" Then
                Err.Description = sMSG
                Err.Raise(1)
            End If

            Dim dtCheck As New DataTable
            ' The duplicate test filters a copy of mydt5 on A02, which leaves the bound table
            ' unfiltered. Any existing row with the same number blocks the add.
            dtCheck = mydt5.Copy
            dtCheck.DefaultView.RowFilter = String.Format("A02={0}", SqlInsert(TxtG5A02.Text, False))
            If dtCheck.DefaultView.Count >= 1 Then
                Err.Description = "【支票號碼】" & vbCrLf2 & "不可重複"
                Err.Raise(1)
            End If
            dtCheck.Clear()

            Dim dr As DataRow = mydt5.NewRow
            dr("G5D") = "DL"
            ' The number is stored upper-cased, and the amount is converted with CDBL_X.
            dr("A02") = TxtG5A02.Text.ToUpper
            dr("C03") = TxtG5C03.Text.Trim
            dr("C04") = TxtG5C04.Text.Trim
            dr("C08") = CDBL_X(TxtG5C08.Text)
            mydt5.Rows.Add(dr)
            TxtG5A02.Text = ""  '支票號碼
            TxtG5C03.Text = ""  '收票日
            TxtG5C04.Text = ""  '兌現日
            TxtG5C08.Text = ""  '金額
            ' The inputs are cleared only after a successful add.
            Call SamMoney(True, 0)
        Catch ex As Exception
            Call Fun_Days.MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>
    ''' Picking a cash date also sets the receipt date to the same day.
    ''' </summary>
    Private Sub TxtG5C04_DoubleClick(sender As Object, e As EventArgs) Handles TxtG5C04.DoubleClick
        TxtG5C04.Text = ShowHelp.SelectDate(TxtG5C04.Text, "", False, False, False)
        TxtG5C03.Text = TxtG5C04.Text '收票日
    End Sub

    Private Sub TxtG5C03_Click(sender As Object, e As EventArgs) Handles TxtG5C03.Click
        TxtG5C03.Text = ShowHelp.SelectDate(TxtG5C03.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Column 0 acts as the delete button. The row is removed from mydt5 by the grid's row index,
    ''' so grid rows must stay in mydt5 order.
    ''' </summary>
    Private Sub DataGridView5_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellContentClick
        If DataGridView5.RowCount <= 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView5.CurrentCell.RowIndex < 0 Then Exit Sub
        '=========================================
        Dim ec As Integer = e.ColumnIndex

        Select Case ec
            Case 0 ' Delete
                Dim SV As String = MsgBox_fw(LanguageText("1219", "") & vbCrLf & _
                                          "支票號碼:" & mydt5.Rows(e.RowIndex)("A02").ToString.Trim & "，" & _
                                          "[" & mydt5.Rows(e.RowIndex)("C08").ToString.Trim & "]", MsgBoxStyle.OkCancel, "")
                ' Only a result of 1 (OK) goes on to remove the row; Cancel leaves it.
                If SV <> 1 Then Exit Sub

                mydt5.Rows.RemoveAt(e.RowIndex)
                Call SamMoney(False, 0)

        End Select

    End Sub

    ''' <summary>
    ''' After the bank dialog closes, ComboC05 is reloaded from the TBA166 rows with empty C10,
    ''' showing C01 and C02 together.
    ''' </summary>
    Private Sub LabC05_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC05.LinkClicked
        Dim frmX As New frmBank
        Call frmX.ShowDialog()
        Call frmX.Close()
        Call frmX.Dispose()

        Dim sql As String = "", sValue As String
        ' Appending "" turns a missing selection into an empty string; assigning it back after the
        ' reload restores the earlier bank when it is still listed.
        sValue = ComboC05.SelectedValue & "" ' 為了造成事件，再值給回去

        sql = "select A01 as cNo,rtrim(C01)+' '+C02 as cText"
        sql &= " from TBA166 where C10=''"

        Call Fun_Days.ComboLists(ComboC05, sql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboC05.SelectedValue = sValue
    End Sub


End Class
