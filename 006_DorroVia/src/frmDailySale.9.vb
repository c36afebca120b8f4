' Part of the daily-sale form that manages edits to an existing sale, tax display, scale weighing
' and adding items from a picker. get_EditFlag compares the stored row in mydtdiff with the
' current on-screen fields and builds a text of each changed value beside its stored one.
' Up_mydtdiff writes the current item count back into that row, so later comparisons start from
' it. The item-adding and scale paths both edit the mydt3 item table, then call SamMoney to
' recompute totals and refresh the LCD text in lcd1 and lcd2.
Imports System.Windows.Forms
Imports System.Data
Imports System.IO.Ports
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one " label:new(原始:old)" segment per changed field to refeditFlag, which is cleared
    ''' first, so it stays empty when mydtdiff has no rows or nothing differs. It returns True in
    ''' both of those cases. It returns False only when an exception escapes, and any segments built
    ''' before the failure stay in refeditFlag.
    ''' </summary>
    Private Function get_EditFlag(ByRef refeditFlag As String) As Boolean
        refeditFlag = ""
        Try
            If mydtdiff.Rows.Count > 0 Then
                ' The payment code is compared trimmed and case-insensitively. Both names are then
                ' resolved in the same way.
                If Trim(mydtdiff.Rows(0)("C46")).ToLower <> LabelC46.Text.Trim.ToLower Then
                    Dim strSQL As String = ""
                    Dim back_paynames As String = ""
                    Dim paynames As String = ""
                    ' The codes 00000, 00001, 00003 and 00004 map to fixed labels. Any other code
                    ' is looked up as C01 in TBB009AC by A01.
                    Select Case Trim(mydtdiff.Rows(0)("C46"))
                        Case "00000"
                            paynames = fw("多種支付")
                        Case "00001"
                            paynames = fw("現金")
                        Case "00003"
                            paynames = fw("應收帳款")
                        Case "00004"
                            paynames = fw("儲值抵扣")
                        Case Else
                            strSQL = String.Format("select C01 from TBB009AC where A01={0}", SqlInsert(mydtdiff.Rows(0)("C46"), False))
                            paynames = adoconn1.GetData(adoconn1, strSQL, False)
                    End Select
                    Select Case Trim(LabelC46.Text)
                        Case "00000"
                            back_paynames = fw("多種支付")
                        Case "00001"
                            back_paynames = fw("現金")
                        Case "00003"
                            back_paynames = fw("應收帳款")
                        Case "00004"
                            back_paynames = fw("儲值抵扣")
                        Case Else
                            strSQL = String.Format("select C01 from TBB009AC where A01={0}", SqlInsert(LabelC46.Text, False))
                            back_paynames = adoconn1.GetData(adoconn1, strSQL, False)
                    End Select
                    refeditFlag = refeditFlag & String.Format(" 支付方式:{0}(原始:{1})", paynames, back_paynames)
                End If
                ' Amounts are compared after DEC_X conversion, so text such as "10" and "10.00"
                ' count as equal.
                If DEC_X(mydtdiff.Rows(0)("C36")) <> DEC_X(TxtC36.Text) Then
                    refeditFlag = refeditFlag & String.Format(" 收取運費:{0}(原始:{1})", FormatRound(TxtC36.Text, False, False), FormatRound(mydtdiff.Rows(0)("C36"), False, False))
                End If
                ' Stored-value and coupon fields are checked only when Puc22 is "A". Each one also
                ' needs its own Puc140_BOOL or Puc141_BOOL flag to read "true", in any case.
                If Puc22 = "A" Then
                    If Puc140_BOOL.ToLower = "true".ToLower Then
                        If DEC_X(mydtdiff.Rows(0)("C26")) <> DEC_X(TxtC26.Text) Then
                            refeditFlag = refeditFlag & String.Format(" 儲值存入:{0}(原始:{1})", FormatRound(TxtC26.Text, False, False), FormatRound(mydtdiff.Rows(0)("C26"), False, False))
                        End If
                        If DEC_X(mydtdiff.Rows(0)("C25")) <> DEC_X(TxtC25.Text) Then
                            refeditFlag = refeditFlag & String.Format(" 儲值抵扣:{0}(原始:{1})", FormatRound(TxtC25.Text, False, False), FormatRound(mydtdiff.Rows(0)("C25"), False, False))
                        End If
                    End If

                    If Puc141_BOOL.ToLower = "true".ToLower Then
                        If DEC_X(mydtdiff.Rows(0)("C14")) <> DEC_X(TxtC14.Text) Then
                            refeditFlag = refeditFlag & String.Format(" 回數券抵扣:{0}(原始:{1})", FormatRound(TxtC14.Text, False, False), FormatRound(mydtdiff.Rows(0)("C14"), False, False))
                        End If
                    End If
                End If
                If DEC_X(mydtdiff.Rows(0)("C35")) <> DEC_X(TxtC35.Text) Then
                    refeditFlag = refeditFlag & String.Format(" 總額折扣:{0}(原始:{1})", FormatRound(TxtC35.Text, False, False), FormatRound(mydtdiff.Rows(0)("C35"), False, False))
                End If

                If PuC707 = "A" Then
                    If DEC_X(mydtdiff.Rows(0)("C47")) <> DEC_X(TxtC47.Text) Then
                        refeditFlag = refeditFlag & String.Format(" 儲值回饋:{0}(原始:{1})", FormatRound(TxtC47.Text, False, False), FormatRound(mydtdiff.Rows(0)("C47"), False, False))
                    End If
                End If
                If PuC760 = "A" Then
                    If DEC_X(mydtdiff.Rows(0)("C49")) <> DEC_X(txtC49.Text) Then
                        refeditFlag = refeditFlag & String.Format(" 消費回饋:{0}(原始:{1})", FormatRound(txtC49.Text, False, False), FormatRound(mydtdiff.Rows(0)("C49"), False, False))
                    End If
                End If

                If PuC19 = "A" Then
                    ' A change to either the untaxed amount or the tax adds all three segments:
                    ' untaxed, tax and their sum.
                    If DEC_X(mydtdiff.Rows(0)("C31")) <> DEC_X(Txttax1.Text) Or DEC_X(mydtdiff.Rows(0)("C32")) <> DEC_X(Txttax2.Text) Then
                        refeditFlag = refeditFlag & String.Format(" 未稅額:{0}(原始:{1})", FormatRound(Txttax1.Text, False, False), FormatRound(mydtdiff.Rows(0)("C31"), False, False))
                        refeditFlag = refeditFlag & String.Format(" 稅額:{0}(原始:{1})", FormatRound(Txttax2.Text, False, False), FormatRound(mydtdiff.Rows(0)("C32"), False, False))
                        refeditFlag = refeditFlag & String.Format(" 含稅總計:{0}(原始:{1})", FormatRound(CDBL_X(Txttax1.Text) + CDBL_X(Txttax2.Text), False, False), FormatRound(CDBL_X(mydtdiff.Rows(0)("C31") + CDBL_X(mydtdiff.Rows(0)("C32"))), False, False))
                    End If
                End If

                ' The inner Try lets a failed item count, such as a non-numeric C02 value, drop
                ' only the 商品數 segment. The other segments are kept and the method still returns
                ' True.
                Try
                    If mydtdiff.Rows.Count > 0 Then
                        ' IndexOf must be positive, so the count is compared only when the 商品數
                        ' column is found after the first column position.
                        If mydtdiff.Columns.IndexOf("商品數") > 0 Then
                            ' The item count is the sum of column C02 over every row of mydt3.
                            Dim salecount001 As Decimal = mydt3.AsEnumerable().Sum(Function(x) Convert.ToDecimal(x("C02")))
                            If DEC_X(mydtdiff.Rows(0)("商品數")) <> DEC_X(salecount001) Then
                                refeditFlag = refeditFlag & String.Format(" 商品數:{0}(原始:{1})", FormatRound(salecount001, False, False), FormatRound(mydtdiff.Rows(0)("商品數"), False, False))
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try


            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stores the current C02 total of mydt3 in the first mydtdiff row, so get_EditFlag reports no
    ''' 商品數 change until the items change again. referrMessage is never set, and False means the sum
    ''' or assignment threw.
    ''' </summary>
    Private Function Up_mydtdiff(ByRef referrMessage As String) As Boolean
        Try
            If mydtdiff.Rows.Count > 0 Then
                If mydtdiff.Columns.IndexOf("商品數") > 0 Then
                    Dim salecount001 As Decimal = mydt3.AsEnumerable().Sum(Function(x) Convert.ToDecimal(x("C02")))
                    mydtdiff.Rows(0)("商品數") = DEC_X(salecount001)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub LinkTax3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        ' A zero total leaves the link unchanged.
        If CDBL_X(Txttax3.Text) = 0 Then
        Else
            ' When TxtC15 equals the total, the mode switches to tax-added (PuC21 "B") and Txttax2
            ' becomes editable. Otherwise it switches to tax-included ("A") and Txttax2 becomes
            ' read-only. SamMoney runs between these steps so the totals are recomputed in the new
            ' mode.
            If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
                LinkTax3.Text = fw("稅額外加總計")
                PuC21 = "B"
                SamMoney(False, True, True)
                LinkTax2.Visible = True
                Labeltax2.Visible = False
                Txttax2.ReadOnly = False
            Else
                LinkTax3.Text = fw("稅額內含總計")
                PuC21 = "A"
                SamMoney(False, True, True)
                LinkTax2.Visible = False
                Labeltax2.Visible = True
                Txttax2.ReadOnly = True
            End If
        End If
    End Sub
    '磅秤套用
    Private Sub KG1(ByVal index1 As Integer, ByVal title As String)
        ' Prompts with title for a weight and stores it as the quantity in column 4 of row index1.
        ' Non-numeric input becomes 0. If the prompt returns False, the existing quantity is kept
        ' but is still forced to 0 when it is not numeric.
        Dim gg1 As String
        gg1 = ""
        If Numeric1.gHelp(gg1, True, title, True, "", -1, "", "") Then
            If IsNumeric(gg1) = False Then
                gg1 = 0
            End If
            mydt3.Rows(index1).Item(4) = gg1
        End If
        If IsNumeric(mydt3.Rows(index1).Item(4)) = False Then
            mydt3.Rows(index1).Item(4) = 0
        End If
        ' Line amount = column 6 × quantity × column 8 / 100, rounded to intRound. For example, 50
        ' × 2.5 × 90 / 100 gives 112.5.
        mydt3.Rows(index1).Item(7) = RoundS(CDbl(mydt3.Rows(index1).Item(6)) * CDbl(mydt3.Rows(index1).Item(4)) * (CDbl(mydt3.Rows(index1).Item(8)) / 100), intRound)
        offtoTBop("B", CType(DataGridView2.DataSource, DataTable), PuWarehouse, False, index1, False, False, "")
        Dim Errmessage As String = ""
        Dim reSETFLD As Boolean = False
        ' reSETFLD is returned by comp_start but nothing acts on it here. SamMoney runs regardless
        ' of the result.
        If Not comp_start(mydt2, mydt3, adoconn1, DataGridView1, DataGridView2, ComboC05, 1, Errmessage, PuWarehouse, True, True, reSETFLD, 1) Then
            If reSETFLD Then
            End If
        End If
        SamMoney(True, True, True)
        ' The LCD name comes from the grid's current row, while the quantity comes from row
        ' index1. When called from PRESS_F2, these are the same row.
        lcd1 = mydt3.Rows(DataGridView2.CurrentRow.Index).Item(3).ToString.Trim
        lcd2 = PrnStr(ItemColPur, fw("數量 ") & FormatRound(mydt3.Rows(index1).Item(4), False, False) & fw(" 總計: ") & Txttax3.Text, True)
        show_lcd()
    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        PRESS_F2()
    End Sub
    ''' <summary>
    ''' Opens the item picker. On confirmation it adds single items (strGetOth2) and grouped items
    ''' (strGetOth), applies discount-activity free items, and runs offtable twice. Totals are
    ''' recomputed only if either offtable call returned True.
    ''' </summary>
    Private Sub PRESS_F2()
        Dim isCD As Boolean = False
        Dim strGetOth() As String = Nothing
        Dim strGetOth2() As String = Nothing
        Dim tmpemp1 As String = Trim(TxtC04.Text)
        Dim frm2_F2 As New frmDailySaleSaleCode2

        frm2_F2.Owner = Me
        If frm2_F2.gHelp(strGetOth2, strGetOth, "1", "", "", False, False, "2", "", Me.Name) Then
            Me.Refresh()
            Dim tmpEmpName As String = ""
            tmpEmpName = GetEmpIDName(tmpemp1)

            SaleItemAdd(strGetOth2, mydt3, ComboC05, DataGridView2, 1, dx_house, Me, False, False, lcd1, 1, tmpEmpName, ComboC43.SelectedValue, tmpemp1, 1, 0, "", "", "", False, False, False)
            SaleItemAddGroupTest(strGetOth, mydt3, ComboC05, DataGridView2, 1, dx_house, Me, lcd1, tmpEmpName, "", 1, 0)

            Dim mydtfree As New DataTable
            Dim Errmessage As String = ""
            ' Copy followed by Clear leaves an empty table with mydt3's columns, which fun_折扣活動
            ' fills with the free items to add.
            mydtfree = mydt3.Copy
            mydtfree.Clear()
            If Not fun_折扣活動(adoconn1, mydt3, mydtfree, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, Errmessage, False) Then
                MsgBox_fw(Errmessage, MsgBoxStyle.OkOnly, "")
            Else
                SaleItemAddfree(mydtfree, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
                SaleCodeAdd2free(mydtfree, mydt2, ComboC05, DataGridView1, "", 1, "")
            End If
            If offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue, 1) Then
                isCD = True
            End If
            getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, True, Nothing, False)
            Timer1.Enabled = True
            lcd2 = lcd2_money()
            show_lcd()
            If strGetOth2 Is Nothing = False Then
                ' The scale prompt opens only when PuC260 is "A", exactly one item was picked
                ' (UBound 0) and no group was chosen. It applies to the row the grid is positioned
                ' on.
                If PuC260 = "A" And UBound(strGetOth2) = 0 And strGetOth Is Nothing Then
                    Dim tmpIndex1 As Integer = DataGridView2.CurrentRow.Index
                    KG1(tmpIndex1, "請將【" & DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(3).Value.ToString.Trim & "】放至磅秤")
                End If
            End If

            '20210303 ADD   
            '添加加工選項的商品成功，順便所有跟著商品一起加入   
            If offtable(True, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue, 1) Then
                isCD = True
            End If
            If isCD Then
                SamMoney(True, True, True)
            End If
            service_use_ch_color(DataGridView1, DataGridView2, False)
            ' The LCD is refreshed again only when at least one of its two lines has text.
            If lcd1 = "" And lcd2 = "" Then
            Else
                show_lcd()
            End If


        End If
    End Sub

    Private Sub btnClosePan_Click(sender As Object, e As System.EventArgs) Handles btnClosePan.Click
        ' Only hides the panel. No sale data changes.
        panKey.Visible = False
    End Sub
End Class
