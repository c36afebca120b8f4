Partial Public Class frmDailySale

    ' Handlers as frmDailySalePOSEZ (the same screen with the same grids and columns) has them.

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub CheckBoxPAY1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPAY1.CheckedChanged
        If CheckBoxPAY1.Checked = True Then
            CheckBoxPAY1.ForeColor = Color.DarkRed
        Else
            CheckBoxPAY1.ForeColor = Color.Black
        End If
    End Sub

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Formatting runs only while leDaBiCo_dg2 is True.
        If leDaBiCo_dg2 Then dg2_DataBindingComplete_sub()
    End Sub

    ' as in frmDailySalePOSEZ.7.vb
    Private Sub LabC13_00000_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC13_00000.LinkClicked

        ' With myDataFlag "0", mydtAR is handed over unchanged. Otherwise the single-method
        ' amounts are rewritten first.
        If myDataFlag = "0" Then
            Dim dt1 As New frmDailySaleRec()
            dt1.Owner = Me
            dt1.gHelp(mydtAR, True, TxtC37.Text)
        Else

            prisub_Multiplepayment()

            Dim dt1 As New frmDailySaleRec()
            dt1.Owner = Me
            dt1.gHelp(mydtAR, False, TxtC37.Text)
        End If

    End Sub

    ' as in frmDailySalePOSEZ.7.vb
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frmx As New frmCCardSetD()
        frmx.Owner = Me
        frmx.ShowDialog()
    End Sub

    ' as in frmDailySalePOSEZ.Added2.vb
    ''' <summary>The sale's photos.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' These handlers share the form's tables. Callers clear them only after
        ' PrintDocument_print returns.
        Call Fun_Print.PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Call Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Call Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

End Class
