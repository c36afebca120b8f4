Partial Public Class frmDailySaleInput
    Private Y As Integer = 3
    Dim dtO As New DataTable, dtP As New DataTable, dtS As New DataTable
    Dim sA As String = "", sB As String = "", sC As String = "", sD As String = "", sE As String = "", sF As String = "", sG As String = "", sH As String = "", sI As String = "", sJ As String = "", sK As String = "", sL As String = "", sM As String = "", sN As String = "", sO As String = "", sP As String = ""
    Dim MaxColMsgErr As String = "", strErr As String = ""
    Dim INTRIGHT As Integer = 0, INTERR As Integer = 0

    Private Sub showmsg1(ByVal step1 As Integer)
        If step1 = 1 Then
            lblCount.Text = (Y - 2).ToString() : lblCount.Refresh()
        ElseIf step1 = 2 Then
            lblErr.Text = INTERR : lblErr.Refresh()
        ElseIf step1 = 3 Then
            lblRt.Text = INTRIGHT : lblRt.Refresh()
        End If
    End Sub

    ''' <summary>Fixed layout: the check result goes into the column after the data.</summary>
    Private Sub setdefCol(ByVal strColMax As String)
        MaxColMsgErr = strColMax
    End Sub

    ''' <summary>The saved layout of this form: start row from TBA169, column letters (C02 = sA..sP, MaxColMsgErr; C04 = letter) from TBA170.</summary>
    Private Function setCol(ByRef refMessage As String, ByVal strColMax As String, ByRef intY As Integer) As Boolean
        Return fun_ExcelColSet(Me, refMessage, strColMax, intY)
    End Function
End Class
