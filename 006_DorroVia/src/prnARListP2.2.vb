' A dialog form is opened through either of two entry points, which copy their arguments into
' form-level fields and then show the form modally. One entry point takes an auto-date pair and
' flag; the other takes a customer, a date range and an overdue option. The form disposes itself
' once it closes.
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form


    Public Function gHelp_auto(by_autoDate1 As String, by_autoDate2 As String, by_myautodata As Boolean) As Boolean
        '顯示輔助說明
        myautoDate1 = by_autoDate1
        myautoDate2 = by_autoDate2
        myautodata = by_myautodata

        ' ShowDialog blocks until the form closes, and True is returned whatever the outcome.
        Me.ShowDialog()
        Return True
    End Function

    Public Function gHelp(by顧客ID As String _
                          , by顧客名稱 As String _
                          , bysDate As String _
                          , byeDate As String _
                          , Optional leOverdue As Boolean = False) As Boolean
        '顯示輔助說明
        my顧客ID = by顧客ID
        my顧客名稱 = by顧客名稱
        mysDate = bysDate
        myeDate = byeDate
        ' The overdue option is False when the caller omits it.
        myleOverdue = leOverdue

        Me.ShowDialog()
        Return True
    End Function

    Private Sub prnARLIst_FormClosed(sender As Object, _
                                     e As System.Windows.Forms.FormClosedEventArgs) _
                                Handles Me.FormClosed
        ' After disposal this instance cannot be shown again, so each call needs a new form.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        ' Double-clicking replaces the text with whatever ShowHelp.SelectDate returns for the
        ' current text.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

End Class
