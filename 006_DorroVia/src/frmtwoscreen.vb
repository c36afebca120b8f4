Public Class frmtwoscreen
    ''' <summary>
    ''' The customer's screen of the checkout: the checkout writes the customer, the amount due and
    ''' the sold items into TextBoxcus, TextBoxall and txtC03. It goes on the second monitor when
    ''' there is one.
    ''' </summary>
    Private Sub frmtwoscreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("顧客顯示")
        Me.Icon = AppFromIcon()
        txtC03.ScrollBars = ScrollBars.Vertical
        txtC03.Size = New Size(ClientSize.Width - 24, ClientSize.Height - txtC03.Top - 12)
        TextBoxcus.ReadOnly = True : TextBoxall.ReadOnly = True : txtC03.ReadOnly = True
        If Screen.AllScreens.Length > 1 Then
            StartPosition = FormStartPosition.Manual
            Location = Screen.AllScreens(1).WorkingArea.Location
        End If
    End Sub
End Class
