Partial Public Class frmItemWHALL

    Private Sub frmItemWHALL_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, False, "")
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box, as in the form's other grids.</summary>
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError, DataGridView7.DataError, DataGridViewC.DataError, DataGridViewC1.DataError, DataGridViewT.DataError, DataGridViewT1.DataError, DataGridViewX.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>重新查詢: the follow-ups of the chosen dates again.</summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ShowGrid7()
    End Sub

    ''' <summary>確定儲存: applies the customer prices to the marked locations (started by 批次修改, Button4) and goes back to them.</summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Labeltag.Text <> "CUS" Then Exit Sub
        sub_cus(TxtA01.Text.Trim, True)
        TabControl4.SelectedTab = TabPage12
    End Sub

    Private Sub TxtDay1_7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1_7.DoubleClick
        TxtDay1_7.Text = ShowHelp.SelectDate(TxtDay1_7.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2_7.DoubleClick
        TxtDay2_7.Text = ShowHelp.SelectDate(TxtDay2_7.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Follow-ups of the item's sales: the sale number opens the sale, the follow-up date is picked,
    ''' 已追蹤 marks the follow-up done now (or, asked, undone) and the note is set, as on the
    ''' customer's screen.
    ''' </summary>
    Private Sub DataGridView7_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= DataGridView7.RowCount Then Exit Sub
        Dim r As DataGridViewRow = DataGridView7.Rows(e.RowIndex)
        Dim a01 As String = r.Cells(1).Value & "", a02 As Double = CDBL_X(r.Cells(11).Value)
        Select Case e.ColumnIndex
            Case 1
                Dim msg As String = ""
                If Not fun_chack_LockWh("TBB009", a01, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
                Dim frm As New frmDailySale
                frm.gHelp(a01, False, False, "", "")
            Case 6
                If r.Cells(7).Value & "" = "Y" Then Exit Sub
                Dim d As String = ShowHelp.SelectDate(r.Cells(6).FormattedValue, "", False, False, False)
                If d = "" Then Exit Sub
                SqlExecP(AdoConn1, "update TBB115Item set C05=? where A01=? and A02=?", d, a01, a02)
                ShowGrid7()
            Case 7
                If r.Cells(7).Value & "" <> "Y" Then
                    SqlExecP(AdoConn1, "update TBB115Item set C11=?,C06='Y' where A01=? and A02=?", Now.ToString("yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture), a01, a02)
                ElseIf MsgBox_fw("是否要取消追蹤", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    SqlExecP(AdoConn1, "update TBB115Item set C11='',C06='',C07='' where A01=? and A02=?", a01, a02)
                End If
                ShowGrid7()
            Case 8
                Dim b As String = r.Cells(8).Value & ""
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                If frm.gHelp(r.Cells(5).Value, r.Cells(6).Value, "0", b) Then
                    r.Cells(8).Value = b
                    SqlExecP(AdoConn1, "update TBB115Item set C07=? where A01=? and A02=?", b, a01, a02)
                End If
        End Select
    End Sub

    ''' <summary>編輯 (售後追蹤): the item's follow-up days (TBA128Item A02, as frmItemDataIn imports them), typed as 5,10; they replace
    ''' the item's old days. A day that is no whole number above 0, or one typed twice, stops it with the import's message.</summary>
    Private Sub labC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labC60.LinkClicked
        Dim a01 As String = TxtA01.Text.Trim
        If a01 = "" Then Exit Sub
        Dim old As String = String.Join(",", SqlTableP(AdoConn1, "select A02 from TBA128Item where A01=? order by A02", a01).AsEnumerable().Select(Function(r) CStr(r(0))))
        Dim s As String = InputBox(fw("售後追蹤天數，以逗號分隔，例: 5,10"), labC60.Text, old).Trim
        If s = "" OrElse s = old Then Exit Sub
        Dim days As New List(Of Integer)
        For Each d As String In s.Split(","c)
            Dim n As Integer
            If Not Integer.TryParse(d.Trim, n) OrElse n <= 0 Then MsgBox_fw(fw("追縱日:") & d & fw(" 不為數字")) : Exit Sub
            If days.Contains(n) Then MsgBox_fw(fw("追縱日:") & n & fw(" 重覆")) : Exit Sub
            days.Add(n)
        Next
        SqlExecP(AdoConn1, "delete from TBA128Item where A01=?", a01)
        For Each n As Integer In days
            SqlExecP(AdoConn1, "insert into TBA128Item (A01,A02,C01,C02) values (?,?,'','')", a01, n)
        Next
    End Sub

    ''' <summary>Double-clicking a follow-up opens its customer.</summary>
    Private Sub DataGridView7_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <= 1 OrElse e.ColumnIndex >= 6 Then Exit Sub
        OpenCustomer(DataGridView7.Rows(e.RowIndex).Cells(4).Value & "")
    End Sub

    ''' <summary>Double-clicking a customer's voucher opens the customer.</summary>
    Private Sub DataGridViewT1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewT1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        OpenCustomer(DataGridViewT1.Rows(e.RowIndex).Cells("顧客代號").Value & "")
    End Sub

    Private Sub OpenCustomer(ByVal id As String)
        If id.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(id.Trim, "")
    End Sub

    ''' <summary>Double-clicking a voucher plan that gives the item opens the voucher plans.</summary>
    Private Sub DataGridViewT_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewT.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim frm As New frmCardOutOption
        frm.Owner = Me
        frm.ShowDialog()
        ShowGridT()
    End Sub

    ''' <summary>Clicking a bundle that holds the item lists its lines.</summary>
    Private Sub DataGridViewC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewC.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt6.Rows.Count Then Exit Sub
        mydt7 = SqlTableP(AdoConn1, "select '" & fw("商品") & "' as 類型," & Ft_ImageCol() & " as G1Image,a.C01,b.C01 as C01Name,a.C02 from TBA011GRIT a inner join TBA011 b on a.C01=b.A01 where a.A01=?",
                          mydt6.Rows(e.RowIndex)("A01") & "")
        DataGridViewC1.DataSource = mydt7
    End Sub

    ''' <summary>數量折扣設定: opens the promotion screen of the kind chosen in the marketing settings (PuC957).</summary>
    Private Sub lkC791_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkC791.LinkClicked
        OpenDiscount("")
    End Sub

    ''' <summary>The promotion button of a quantity-discount tier opens that promotion.</summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 OrElse DataGridView2.Columns(e.ColumnIndex).Name <> "G2D1" Then Exit Sub
        OpenDiscount(DataGridView2.Rows(e.RowIndex).Cells("G2D1").Value & "")
    End Sub

    Private Sub OpenDiscount(ByVal no As String)
        Select Case Trim(PuC957)
            Case "C", "D", "E", "F"
                Dim frm As New frmCostFeedback6
                frm.Owner = Me
                frm.gHelp(Chr(Asc(Trim(PuC957)) - 1))
            Case Else
                Dim frm As New frmCostFeedback5
                frm.Owner = Me
                frm.gHelp(no)
        End Select
        ShowGrid2()
    End Sub

    ''' <summary>匯出: the follow-up list to Excel.</summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView7, False, 0)
    End Sub

    ''' <summary>匯出: the quantity-discount tiers to Excel.</summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView2, False, 0)
    End Sub

    Private Sub LinkLabel19_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

End Class
