Public Class frmWellcome
    Dim lReturn As Boolean = False

    ''' <summary>
    ''' The first-run guide: company data, employees and products open owned by this form, which
    ''' they check by name. True once any of them was opened.
    ''' </summary>
    Public Function gHelp() As Boolean
        Me.ShowDialog()
        Return lReturn
    End Function

    Private Sub frmWellcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("歡迎使用")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOption.Click, cmdEmployee.Click, cmdItem.Click
        Dim wsP As Form
        Select Case CType(sender, Control).Name
            Case "cmdOption" : wsP = New FrmOption
            Case "cmdEmployee" : wsP = New frmEmployee
            Case Else : wsP = New frmItem
        End Select
        wsP.Owner = Me
        wsP.ShowDialog()
        wsP.Dispose()
        lReturn = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
