Public Class frmPhraseAll2

    Private Sub frmPhraseAll2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("片語選取")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>
    ''' The phrase list lblAcc names, kept on the grid: "0" the invoice item names (TBA117), "12" the leave types (TBA120), none the
    ''' POS summaries (TBA029); its caller reloads the list afterwards.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        Dim table As String = Nothing
        Select Case lblAcc.Text.Trim
            Case "0" : table = "TBA117"
            Case "12" : table = "TBA120"
            Case "" : table = "TBA029"
        End Select
        If table Is Nothing Then Return MyBase.ShowDialog()
        EditCodeTable(table, "A01", "C01")
        Return If(lReturn, DialogResult.OK, DialogResult.Cancel)
    End Function

End Class
