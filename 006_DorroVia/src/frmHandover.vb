Public Class frmHandover
    Dim lReturn As Boolean = False
    Dim wh As String = ""
    Private Sub frmHandover_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The shift handover (交接班) of site cWh: the shift runs from TxtDay1 TxtTime1 (today 00:00) to TxtDay2 TxtTime2 (now), in the
    ''' format the sales keep (C01 yyyy/MM/dd, C02 HH:mm); 確定 totals it with pub_Cast_交接班 and shows its takings, the payments in
    ''' cash and not in cash, and the cash to hand over. True when a shift was totalled.
    ''' </summary>
    Public Function gHelp(ByVal cWh As String) As Boolean
        wh = cWh : TxtC01.Text = cWh
        TxtDay1.Text = Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) : TxtTime1.Text = "00:00"
        TxtDay2.Text = TxtDay1.Text : TxtTime2.Text = Now.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim dtSales As New DataTable, dtCash As New DataTable, dtOther As New DataTable, cash As String = "0", msg As String = ""
        If Not pub_Cast_交接班(wh, TxtDay1.Text.Trim, TxtTime1.Text.Trim, TxtDay2.Text.Trim, TxtTime2.Text.Trim, dtSales, dtCash, dtOther, cash, msg) Then
            MsgBox_fw(msg)
            Exit Sub
        End If
        DataGridView1.DataSource = dtSales : DataGridView2.DataSource = dtCash : DataGridView3.DataSource = dtOther
        LabCash.Text = fw("現金") & " " & FormatRound(cash, False, False)
        lReturn = True
    End Sub
End Class
