' Resets the form's working tables and inputs, totals those tables into summary labels, and hands
' the selected payable rows to a separate payment form. The form-level DataTables (mydt, mydt3,
' mydt4, mydt5, mydtDV6, mydt7) are shared state: the reset buttons clear them and redraw the
' grids, and the sub...計算 and subGpdt routines read them to fill the labels. Any handler that
' changes an amount ends by calling SamMoney so the totals are rebuilt after the inputs are set.
' show_tap decides which tab pages exist, based on PuC710.
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        ' Double-clicking toggles the box between the difference leTemp1 - leTemp5 and "0". For
        ' example, with leTemp1 = 100 and leTemp5 = 30, the first double-click shows 70 and the
        ' second shows 0.
        If TxtC02.Text = leTemp1 - leTemp5 Then
            TxtC02.Text = "0"
        Else
            TxtC02.Text = leTemp1 - leTemp5
        End If
        Call SamMoney(False, 0)
    End Sub

    Private Sub frmAPToReverseAll_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub


    ''' <summary>
    ''' Every input and working table is cleared before the grids are redrawn and SamMoney runs, so
    ''' the recalculated totals never see stale rows. Pressing Enter in a non-blank txtKW2 also runs
    ''' this handler.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button2.Click

        TxtC09.Text = ""
        TxtC02.Text = "0"
        TxtC03.Text = "0"
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        TxtC13.Text = "0"
        TxtC15.Text = "0"
        ' mydt5 is cleared here, while Button4 clears mydt4 instead and redraws ShowGrid5 rather
        ' than ShowGrid4.
        mydt.Clear()        ''作用存放 BC 資料
        mydt5.Clear()        ''作用存放 B1 資料
        mydtDV6.Clear()        ''作用存放 B2 資料
        ShowGrid4()
        '顯示明細
        ShowGrid2()
        mydt3.Clear()
        ShowGrid6()
        mydt7.Clear()  ''作用存放 LI 資料
        Call SamMoney(False, 0)
        '轉第一頁
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub LinkLabC15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC15.LinkClicked
        Dim ChkFlag As Boolean = False
        Try
            ' At least one mydt row must have SV = "V". If none does, Err.Raise jumps straight to
            ' the Catch, which shows the message set here.
            If mydt.Rows.Count > 0 Then
                Dim myInt1 As Integer
                For myInt1 = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(myInt1).Item("SV") = "V" Then
                        ChkFlag = True
                        Exit For
                    End If
                Next
            End If
            If ChkFlag = False Then
                Err.Description = "請先勾選付款的資料!!" : Err.Raise(1)
            End If

            Dim leArr As String() = Nothing

            Dim SV000 As String = ""
            Dim C02 As String = ""

            '找勾選的C02 是否一樣
            C02 = tb_in_ck_取值(mydt, "SV", "C02")
            ' A blank result means none of the checked rows carries a vendor, so the payment form
            ' is not opened.
            If C02.Trim = "" Then
                Err.Description = "勾選付款的資料,都無廠商!!" : Err.Raise(1)
            End If

            'L1
            For i = 0 To mydt7.Rows.Count - 1
                'A01
                If Fun_App10.Trim(mydt7.Rows(i).Item("A01") & "") <> "" Then
                    ' Each non-blank A01 in mydt7 is formatted by Fun_Days.SqlInsert and followed
                    ' by a comma. With two such rows the string ends in one extra comma, which the
                    ' next step removes.
                    SV000 = SV000 & String.Format("{0},", Fun_Days.SqlInsert(mydt7.Rows(i).Item("A01"), False))
                End If
            Next
            '去最後的comma
            If SV000.Trim <> "" Then SV000 = Strings.Left(SV000, SV000.Length - 1)

            Dim frm1 As New frmAPAdPay     '--- 2014/11/17 以新窗體處理付款總額
            ' Sale_預付貨款 runs and the tab switches only when gHelp returns True. In both cases the
            ' helper form is then closed and disposed.
            If frm1.gHelp(leArr, SV000, C02) = True Then
                Call Sale_預付貨款(leArr)
                '轉第一頁
                TabControl1.SelectedIndex = myTab_1_Index_預付貨款
            End If
            frm1.Close() : frm1.Dispose()

        Catch ex As Exception
            ' Err.Description carries the text set before Err.Raise, so the user sees the specific
            ' reason for the failure.
            MsgBox(Err.Description)
            Exit Sub
        End Try
    End Sub

    '顯示請購單
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TxtC09.Text = ""
        TxtC02.Text = "0"
        TxtC03.Text = "0"
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        TxtC13.Text = "0"
        TxtC15.Text = "0"
        mydt.Clear()        ''作用存放 BC 資料
        mydt4.Clear()        ''作用存放 BS 資料
        mydtDV6.Clear()        ''作用存放 B2 資料
        ShowGrid5()
        ShowGrid2()
        mydt3.Clear()
        ShowGrid6()
        mydt7.Clear()  ''作用存放 LI 資料
        Call SamMoney(False, 0)
        '轉第一頁
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The checkbox state is written through ini_rw only when the form has no Owner.
    ''' </summary>
    Private Sub ckBC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Owner Is Nothing Then
            Call ini_rw("frmAPToReverseAll", "GroupBox1_ckBC", ckBC.Checked, True, False)
        End If
    End Sub

    Private Sub TxtC01L2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L2.DoubleClick
        ' Each of these four date boxes opens SelectDate seeded with its current text and stores
        ' the chosen value.
        TxtC01L2.Text = SelectDate(TxtC01L2.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R2.DoubleClick
        TxtC01R2.Text = SelectDate(TxtC01R2.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01L3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L3.DoubleClick
        TxtC01L3.Text = SelectDate(TxtC01L3.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R3.DoubleClick
        TxtC01R3.Text = SelectDate(TxtC01R3.Text, "", False, False, False)
    End Sub

    Private Sub subGpdt()

        '使用 Group By 
        If mydt.Rows.Count > 0 Then
            ' Grouping by the constant "" puts every row into a single group, so the loop below
            ' runs exactly once. It writes the column sums, for example C16 values 100 and 50
            ' giving an amount due of 150.
            Dim p1 = From myRow As DataRow In mydt.Rows Group myRow _
                               By SV = "" Into g _
            = Group, C16 = Sum(Convert.ToDouble(myRow.Item("C16"))), C17 = Sum(Convert.ToDouble(myRow.Item("C17"))), Amt = Sum(Convert.ToDouble(myRow.Item("Amt")))

            For Each row In (From myRow In p1 Select _
               SV = myRow.SV, C16 = myRow.C16, C17 = myRow.C17, Amt = myRow.Amt)
                lblSumM.Text = Fun_frmAuto.fw("應付：") & FormatRound(row.C16, False, False) & Fun_frmAuto.fw("　已付：") & FormatRound(row.C17, False, False) & Fun_frmAuto.fw("　未付：") & FormatRound(row.Amt, False, False)
            Next
        Else
            ' An empty table clears the label instead of showing zeros.
            lblSumM.Text = ""
        End If
    End Sub

    Private Sub TxtC02_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.TextChanged
        ' The value is copied only when it is non-zero, so resetting TxtC02 to "0" leaves TxtG6C08
        ' unchanged.
        If CDBL_X(TxtC02.Text) <> 0 Then
            TxtG6C08.Text = TxtC02.Text
        End If
    End Sub

    Private Sub TxtG6C03_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtG6C03.TextChanged
        TxtG6C04.Text = TxtG6C03.Text
    End Sub

    Private Sub subGpdtB()

        '使用 Group By 
        If mydt4.Rows.Count > 0 Then
            ' This uses the same single-group trick as subGpdt, but sums only Amt from mydt4.
            Dim p1 = From myRow As DataRow In mydt4.Rows Group myRow _
                               By SV = "" Into g _
            = Group, Amt = Sum(Convert.ToDouble(myRow.Item("Amt")))

            For Each row In (From myRow In p1 Select _
               SV = myRow.SV, Amt = myRow.Amt)
                lblSumMB.Text = Fun_frmAuto.fw("應退：") & FormatRound(row.Amt, False, False)
            Next
        Else
            lblSumMB.Text = ""
        End If
    End Sub

    '計算採購訂金
    Private Sub sub採購訂金計算()

        '使用 Group By 
        If mydt5.Rows.Count > 0 Then
            ' This sums Amt over every mydt5 row into the deposit label and clears the label when
            ' there are no rows.
            Dim p1 = From myRow As DataRow In mydt5.Rows Group myRow _
                               By SV = "" Into g _
            = Group, Amt = Sum(Convert.ToDouble(myRow.Item("Amt")))

            For Each row In (From myRow In p1 Select _
               SV = myRow.SV, Amt = myRow.Amt)
                LabDeposit.Text = Fun_frmAuto.fw("採購支付訂金：") & FormatRound(row.Amt, False, False)
            Next
        Else
            LabDeposit.Text = ""
        End If
    End Sub

    '計算請購金
    Private Sub sub請款金計算()

        '使用 Group By 
        If mydtDV6.Rows.Count > 0 Then
            ' This sums Amt over every mydtDV6 row into the other-expenses label and clears the
            ' label when the table is empty.
            Dim p1 = From myRow As DataRow In mydtDV6.Rows Group myRow _
                               By SV = "" Into g _
            = Group, Amt = Sum(Convert.ToDouble(myRow.Item("Amt")))

            For Each row In (From myRow In p1 Select _
               SV = myRow.SV, Amt = myRow.Amt)
                Label24.Text = Fun_frmAuto.fw("其他支出：") & FormatRound(row.Amt, False, False)
            Next
        Else
            Label24.Text = ""
        End If
    End Sub
    Private Sub txtKW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter triggers the search in Button3 only when the keyword is non-blank. Other keys, and
        ' any key in an empty box, do nothing.
        If txtKW.Text.Trim = "" Then
        Else
            If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
                Call Button3_Click(Button3, System.EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub txtKW2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW2.KeyPress
        If txtKW2.Text.Trim = "" Then
        Else
            If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
                Call Button2_Click(Button2, System.EventArgs.Empty)
            End If
        End If
    End Sub
    Private Sub show_tap()
        ' Pages 2, 3 and 7 are attached only when PuC710 is "B". Otherwise setting Parent to
        ' Nothing removes them from their tab controls.
        If PuC710 = "B" Then
            TabPage2.Parent = TabControl1
            TabPage3.Parent = TabControl2
            TabPage7.Parent = TabControl2
        Else
            TabPage2.Parent = Nothing
            TabPage3.Parent = Nothing
            TabPage7.Parent = Nothing
        End If

        ' TabPage4 is always attached to TabControl2, whatever PuC710 is.
        TabPage4.Parent = TabControl2

        '隱藏現金單位
        If TabControl2.SelectedTab.Name = "TabPage4" Then
            Label10.Visible = False
            TxtC12.Visible = False
        Else
            Label10.Visible = True
            TxtC12.Visible = True
        End If
    End Sub

End Class
