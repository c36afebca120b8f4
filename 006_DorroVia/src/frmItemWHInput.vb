''' <summary>
''' Asks for an amount in a modal dialog: gHelp blocks on ShowDialog, and the button handlers set
''' InputMoney before closing, which decides whether the trimmed text goes back through sMoney.
''' </summary>
Public Class frmItemWHInput
    Dim InputMoney As Boolean = False
    Public Function gHelp(ByRef sMoney As String) As Boolean
        Me.ShowDialog()
        If InputMoney = True Then
            sMoney = TxtAllMoney.Text.Trim
        End If
        Return InputMoney
    End Function

    Private Sub frmItemWHInput_Load(sender As Object, e As EventArgs) Handles Me.Load
        If InStr(Me.Text, Me.Name) Then Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        TxtAllMoney.BackColor = UnLockColor
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A blank entry closes without setting InputMoney, so on a fresh dialog gHelp returns
        ' False and sMoney stays untouched.
        If TxtAllMoney.Text.Trim <> "" Then
            ' Non-numeric text keeps the dialog open for correction.
            If Not IsNumeric(TxtAllMoney.Text) Then
                MsgBox_fw("請輸入數字", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            InputMoney = True
        End If

        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InputMoney = False
        Me.Close()
    End Sub

    Private Sub LinkLabC09_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        ' Fills the amount box from Label1's text.
        TxtAllMoney.Text = Label1.Text
    End Sub
End Class
