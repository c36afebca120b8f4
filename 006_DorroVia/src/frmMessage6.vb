Public Class frmMessage6

    Private Sub frmMessage6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("訊息")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>
    ''' Shows the message a2 (a line a row) and asks to go on: a3 is True when the user confirms with 確定, False when the window
    ''' is closed, which the sale, quotation and order saves read to go on with a price below cost or cancel the deal.
    ''' </summary>
    Public Overloads Function gHelp(ByVal a1 As Object, ByVal a2 As String, ByRef a3 As Boolean) As Boolean
        Dim dt As New DataTable
        dt.Columns.Add(fw("訊息"))
        For Each s As String In Split(Replace(a2 & "", vbCrLf, vbLf), vbLf)
            dt.Rows.Add(s)
        Next
        a3 = gHelp(dt)
        Return a3
    End Function

End Class
