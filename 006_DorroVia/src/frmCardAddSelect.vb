''' <summary>
''' Modal dialog that returns three text values: gHelp clears the flag and shows the form, Button1
''' sets the flag and copies the boxes into strRet, and gHelp then copies them to the caller's array
''' only when the flag is set.
''' </summary>
Public Class frmCardAddSelect
    Dim lReturn As Boolean            '--檢查使用者放棄
    Dim strRet(2) 'as Object          '-- 傳回陣列變數

    ''' <summary>
    ''' aRet needs at least three slots; on cancel it is left as the caller passed it.
    ''' </summary>
    Function gHelp(ByVal cHname As String, ByRef aRet() As String) As Boolean
        lReturn = False
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname
        Me.ShowDialog()
        If lReturn Then
            aRet(0) = strRet(0)
            aRet(1) = strRet(1)
            aRet(2) = strRet(2)
        End If
        ' The form is disposed here, so each instance serves a single call.
        Me.Dispose()
        gHelp = lReturn
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lReturn = True
        strRet(0) = TxtA01L.Text
        strRet(1) = TxtA01R.Text
        strRet(2) = TxtA02.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any close other than Button1 leaves lReturn False, so gHelp reports a cancel.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmSalaryMoneySelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        TxtA01L.BackColor = UnLockColor
        TxtA01R.BackColor = UnLockColor
        TxtA02.BackColor = UnLockColor
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtA01L,TxtA01R", ImeMode.Disable)
    End Sub
End Class
