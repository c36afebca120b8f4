''' <summary>
''' Modal note-editing dialog: gHelp seeds the text box with the caller's string, blocks in
''' ShowDialog, then writes myFlag back through the ByRef argument and returns leOK. Only the input
''' button stores the trimmed text and sets leOK to True, so closing any other way hands the caller
''' back its own string with False. Button1 fills the box from a TBA029 lookup, and Button2 opens a
''' phrase picker owned by this form.
''' </summary>
Public Class frmPosCodePs_msg
    Dim myFlag As String = ""
    Dim leOK As Boolean = False
    Public Function gHelp(ByRef refFlag As String) As Boolean
        Try
            Me.myFlag = refFlag
            ShowDialog()
            refFlag = Me.myFlag
            Return leOK
        Catch ex As Exception
            Return leOK
        End Try
    End Function

    Private Sub frmPosCodePs_msg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & fw("備註編輯")
        SetFontSize(Me)
        txtkeyin.Text = myFlag
    End Sub

    Private Sub btnClosePan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosePan.Click
        leOK = False
        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtkeyin.Text = ""
    End Sub

    Private Sub btnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput.Click
        myFlag = Trim(txtkeyin.Text)
        leOK = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim msgHelp As New frmPhraseAll2
        msgHelp.Owner = Me
        msgHelp.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mStr As String = ""
        Dim mCmd As String = " select A01,C01 from TBA029 order by 1"
        Dim ff As New frmPosEmp
        If ff.gHelp(mStr, mCmd, "摘要 快速選取", False) = True Then
            If mStr.Trim() <> "" Then
                ' The picked result is split on "|_|", and the text changes only when there are
                ' exactly two parts; the second part replaces the text, so "05|_|Paid" fills in
                ' "Paid".
                Dim j As String() = Split(mStr, "|_|")
                If j.Length = 2 Then
                    txtkeyin.Text = j(1)
                End If
            End If
        End If
    End Sub

End Class
