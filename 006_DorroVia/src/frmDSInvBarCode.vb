' Shows a modal dialog that collects an eight-character code beginning with "/" and hands it back
' to the caller. gHelp clears the stored code and opens the form; pressing Enter in TxtIn
' validates the entry, stores it, sets myleOK and closes the form. gHelp then copies the code into
' its ByRef argument only when myleOK is True. Closing through btnC48 or the window leaves myleOK
' False, so the caller gets False and its argument stays unchanged.
Imports System.Drawing.Drawing2D
Public Class frmDSInvBarCode

    Dim my手機條碼 As String = ""

    Dim myleOK As Boolean = False

    Function gHelp(ByRef ref手機條碼 As String) As Boolean
        Try
            my手機條碼 = ""
            ShowDialog()
            If myleOK = True Then
                ref手機條碼 = my手機條碼
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub frmDSInvBarCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        TxtIn.Focus()
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmDailySalePOSEZ" Then
                Me.Text = Me.Text & " (如果取消會開立感熱式)"
            End If
        End If
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtIn", ImeMode.Disable)
    End Sub

    Private Sub TxtIn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Blank input ends the handler before the key is checked, so Enter on an empty box does
        ' nothing.
        If TxtIn.Text.Trim = "" Then
            Exit Sub
        End If
        If e.KeyChar = ChrW(13) Then
            Try
                ' Both checks use the trimmed text, so "/ABC1234" passes while "ABC12345" (no
                ' slash) or "/ABC123" (seven characters) fails.
                If TxtIn.Text.Trim.Length <> 8 Then
                    Err.Description = "請輸入正確格式規則的手機載具條碼"
                    ' Err.Raise jumps to the Catch, which clears the box and shows the message set
                    ' in Err.Description.
                    Err.Raise(1)
                End If
                If Microsoft.VisualBasic.Left(TxtIn.Text.Trim, 1) <> "/" Then
                    Err.Description = "請輸入正確格式規則的手機載具條碼"
                    Err.Raise(1)
                End If
                '2013/07/30
                my手機條碼 = TxtIn.Text.Trim
                myleOK = True
                Me.Close()
            Catch ex As Exception
                TxtIn.Text = ""
                MsgBox_fw(Err.Description)
            Finally
                ' Finally runs on success as well, after Close has been requested.
                TxtIn.Focus()
            End Try
        End If
    End Sub

    Private Sub btnC48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC48.Click
        Me.Close()
    End Sub

End Class
