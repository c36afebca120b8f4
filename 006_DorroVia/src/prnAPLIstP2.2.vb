' Opens this form as a modal dialog through one of two entry functions, gHelp_auto with a
' start/end date pair and a flag, or gHelp with a vendor ID, vendor name and date range, each
' copying its arguments into form fields before ShowDialog and returning True once the dialog
' closes.
Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    '依自動產生對帳單的起日/迄日匯出

    Public Function gHelp_auto(ByVal by_autoDate1 As String, ByVal by_autoDate2 As String, ByVal by_myautodata As Boolean) As Boolean
        '依自動產生對帳單的起日/迄日匯出
        myautoDate1 = by_autoDate1
        myautoDate2 = by_autoDate2
        myautodata = by_myautodata
        Me.ShowDialog()
        Return (True)
    End Function

    Public Function gHelp(ByVal by廠商ID As String, ByVal by廠商名稱 As String, ByVal bysDate As String, ByVal byeDate As String) As Boolean
        '依傳入參數提供SELECT
        my廠商ID = by廠商ID
        my廠商名稱 = by廠商名稱
        mysDate = bysDate
        myeDate = byeDate

        Me.ShowDialog()

        Return (True)
    End Function

    Private Sub prnAPLIst_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A form shown with ShowDialog is not disposed by Close, so it is disposed here.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        '選擇日期
        TxtDay1.Text = ShowHelp.SelectDate(Me.TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        '選擇日期
        TxtDay2.Text = ShowHelp.SelectDate(Me.TxtDay2.Text, "", False, False, False)
    End Sub

End Class
