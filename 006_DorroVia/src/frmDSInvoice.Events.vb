Partial Public Class frmDSInvoice

    ''' <summary>
    ''' Lays the form out for the invoice kind of PuC111 with the print and mail defaults, as
    ''' frmDSInvoiceSaveM does, and shows whether the sale already has a stored-value invoice.
    ''' </summary>
    Private Sub frmDSInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "txtC03,txtC01,txtC12", System.Windows.Forms.ImeMode.Disable)

        CheckBoxprnList.Checked = (PuC279 = "A")
        ' The POS daily-sale screen takes its mail default from PuC277, every other caller from PuC278.
        If mygHelpForm.ToLower = "frmDailySalePOSEZ".ToLower Then
            CheckBoxMail.Checked = (PuC277 = "A")
        Else
            CheckBoxMail.Checked = (PuC278 = "A")
        End If

        sub2or3()

        If CheckBoxMail.Checked = True Then
            btnprn.Text = fw("補寄")
            If myDataFlag = "1" And (PuC111 = "F" Or PuC111 = "E" Or PuC111 = "H") Then
                btn3IV_2.Visible = False
                btn3IV_3.Visible = False
            End If
        Else
            btnprn.Text = fw("補印")
            If myDataFlag = "1" Then
                btn3IV_2.Visible = True
                btn3IV_3.Visible = (PuC111 = "F" Or PuC111 = "E" Or PuC111 = "H") AndAlso PuC928 = "A"
            End If
        End If
        subCheckSIV()
    End Sub

    Private Sub frmDSInvoice_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        mydt.Dispose() : mydt1.Dispose() : mydt2.Dispose()
        tbx.Dispose() : tby.Dispose() : tbz.Dispose()
    End Sub

    Private Sub txtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC01.DoubleClick
        If txtC01.ReadOnly = True Then Exit Sub
        txtC01.Text = ShowHelp.SelectDate(txtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>The unit price can be edited only while issuing; otherwise the cell shows locked.</summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "單價" Then Exit Sub
        Dim c As Color = IIf(myDataFlag = "1", UnLockColor, LockColor)
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = c
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = c
        If myDataFlag = "1" Then DataGridView1.BeginEdit(True)
    End Sub

End Class
