Public Class frmCardMain
    Private Sub frmCardMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        If PubLoginID.Trim <> "" Then funFrom權限表(Me)
    End Sub

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCardQtyEdit.Click, cmdCardEditDiff.Click, cmdPointEditDiff.Click, cmdCardhankEditDiff.Click, cmdSMailCard.Click
        Dim f As Form = Nothing
        Select Case CType(sender, Button).Name
            Case "cmdCardQtyEdit" : f = New frmCardQtyEdit
            Case "cmdCardEditDiff" : f = New prnCardEditDiff
            Case "cmdPointEditDiff" : f = New prnPointEditDiff
            Case "cmdCardhankEditDiff" : f = New prnCardhankEditDiff
            Case "cmdSMailCard" : f = New frmSMailCard
        End Select
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        f.Dispose()
    End Sub
End Class
