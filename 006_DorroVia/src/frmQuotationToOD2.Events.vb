Partial Public Class frmQuotationToOD2

    ''' <summary>As frmQuotationToOD1: the receiving banks (TBA166) and the stores the receipts may go to (blank = the sale's own), the wallet dates from a month back.</summary>
    Private Sub frmQuotationToOD2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Try
            frmQuotationToOD1.pub_錢包對帳_Load(ComboBank, ComboC63, TxtC53L, TxtC53R)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 選: ticks or unticks a row whose EZ sale still has its amount to receive; the order, sale and
    ''' receipt buttons open that document.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim r As DataRow = CType(DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        If e.ColumnIndex = Colsv Then
            If Not frmQuotationToOD1.pub_錢包對帳_可收款(r) Then Exit Sub
            r("SValue") = If(r("SValue") & "" = "V", "", "V")
            frmQuotationToOD1.pub_錢包對帳_Color(DataGridView1)
            pri_sum()
        ElseIf e.ColumnIndex = ColEZOrID OrElse e.ColumnIndex = ColEZSaID OrElse e.ColumnIndex = ColEZ收款單 Then
            frmQuotationToOD1.pub_錢包對帳_Open(r, If(e.ColumnIndex = ColEZOrID, "EZ訂單單號", If(e.ColumnIndex = ColEZSaID, "EZ銷售單號", "EZ收款單")))
        End If
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        frmQuotationToOD1.pub_錢包對帳_Color(DataGridView1)
        pri_sum()
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>蝦皮撥款入帳銀行: the bank accounts, then the list again.</summary>
    Private Sub LabC05_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC05.LinkClicked
        frmQuotationToOD1.pub_錢包對帳_Bank(ComboBank)
    End Sub

    ''' <summary>可收款全選 ticks every row that can be received; 取消 unticks all.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked
        For Each r As DataRow In mydt.Rows
            r("SValue") = If(sender Is LinkLabel1 AndAlso frmQuotationToOD1.pub_錢包對帳_可收款(r), "V", "")
        Next
        frmQuotationToOD1.pub_錢包對帳_Color(DataGridView1)
        pri_sum()
    End Sub

    ''' <summary>使用教學.</summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>The "?" beside the bank, the expense account and the income account: what 蝦皮撥款入帳 asks of each.</summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked, LinkLabel7.LinkClicked, LinkLabel8.LinkClicked
        MsgBox_fw(frmQuotationToOD1.pub_錢包對帳_Help(sender Is LinkLabel6, sender Is LinkLabel7), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub TxtC53L_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC53L.DoubleClick, TxtC53R.DoubleClick
        CType(sender, TextBox).Text = SelectDate(CType(sender, TextBox).Text, "", False, False, False)
    End Sub

    Private Sub TxtSujectL_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtSujectL.DoubleClick, TxtSujectR.DoubleClick
        frmQuotationToOD1.pub_錢包對帳_Account(CType(sender, TextBox), If(sender Is TxtSujectL, LabSujectLName, LabSujectRName))
    End Sub
End Class
