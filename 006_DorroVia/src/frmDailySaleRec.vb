Public Class frmDailySaleRec
    Dim lReturn As Boolean = False
    Dim payRows As DataTable, payTotal As Object, payBefore As DataTable, viewOnly As Boolean
    Private Sub frmDailySaleRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The split of a payment across methods: the rows of dt (A03 the method, C01 its amount, C02 Y when paid at once) with C01
    ''' and C02 keyed, unless cFlag (the sale only browsed) shows them only. 確定 takes the split when the amounts add up to the
    ''' total cC37 and sets leCheck True; closing puts the amounts back and leaves leCheck False, so the POS goes back to one method.
    ''' </summary>
    Public Function gHelp(ByVal dt As DataTable, ByVal cFlag As Object, Optional ByVal cC37 As String = "", Optional ByVal lePos As Boolean = False, Optional ByVal cForm As String = "", Optional ByRef leCheck As Boolean = False) As Boolean
        lReturn = False
        payRows = dt : payTotal = cC37 : payBefore = dt.Copy : viewOnly = CBool(cFlag)
        DataGridView1.ReadOnly = viewOnly
        DataGridView1.DataSource = dt
        ShowDialog()
        If Not lReturn Then
            For i As Integer = 0 To Math.Min(dt.Rows.Count, payBefore.Rows.Count) - 1
                For Each c As String In {"C01", "C02"}
                    If dt.Columns.Contains(c) Then dt.Rows(i)(c) = payBefore.Rows(i)(c)
                Next
            Next
        End If
        leCheck = lReturn
        Return lReturn
    End Function

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = viewOnly OrElse (c.DataPropertyName <> "C01" AndAlso c.DataPropertyName <> "C02")
        Next
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DataGridView1.EndEdit()
        If Not viewOnly AndAlso Not fun_PayARGridChack(payRows, payTotal) Then
            MsgBox_fw("各付款方式金額合計，須等於應收金額:" & FormatRound(payTotal, False, False))
            Exit Sub
        End If
        lReturn = True
        Close()
    End Sub
End Class
