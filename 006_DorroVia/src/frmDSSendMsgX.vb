Public Class frmDSSendMsgX
    Dim lReturn As Boolean = False
    Dim myRows As New DataTable
    Private Sub frmDSSendMsgX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The SMS notice of the orders (leases, repair orders) in dt: the message keyed in TxtMsg (cTitle to start) goes to each
    ''' row's mobile (P2 as the shipping list shows it, else the recipient's C40, else the orderer's C50) through the program's
    ''' SMS routine (frmSMailMsg's) on 確定, or at once with leAuto when cTitle holds the message. True when one was sent.
    ''' </summary>
    Public Function gHelp(ByVal aTel As Object, ByVal cTitle As String, ByVal dt As DataTable, ByVal leShow As Boolean, ByVal leAuto As Boolean, ByVal iOther As Integer) As Boolean
        myRows = dt
        DataGridView1.DataSource = dt
        TxtMsg.Text = cTitle
        If leAuto AndAlso cTitle.Trim <> "" Then ButtonOK_Click(ButtonOK, EventArgs.Empty)
        If leShow AndAlso Not lReturn Then ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim phones As List(Of String) = (From r As DataRow In myRows.Rows
                                         Select (From c In {"P2", "C40", "C50"} Where myRows.Columns.Contains(c) AndAlso Trim(r(c) & "") <> "" Select Trim(r(c) & "")).FirstOrDefault & "").
                                         Where(Function(p) p <> "").Distinct.ToList
        If phones.Count = 0 Then MsgBox_fw("無資料可供發送簡訊。", MsgBoxStyle.OkOnly, "") : Exit Sub
        Using f As New frmSMailMsg
            lReturn = f.SendSms(phones, TxtMsg.Text.Trim)
        End Using
        If lReturn AndAlso Visible Then Close()
    End Sub
End Class
