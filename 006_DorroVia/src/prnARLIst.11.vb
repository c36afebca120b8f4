' Handles clicks on this form's sort link, customer link and confirm button. The sort link's Tag
' holds the sort suffix and its caption shows the direction. The customer link uses its own
' caption as its state. The button hides the 顧客請款單 panel, adjusts the checkboxes and then saves
' four of their states under the "prnARLIst" section through ini_rw.
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    Private Sub lkSort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' An empty Tag means ascending, and " Desc" means descending. Each click flips the Tag and
        ' the caption together.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序方式Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序方式A~Z")
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Each click swaps the caption between "顧客代碼" and "顧客".
        If LinkLabel2.Text = "顧客代碼" Then
            LinkLabel2.Text = "顧客"
        Else
            LinkLabel2.Text = "顧客代碼"
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel_顧客請款單.Visible = False
        Try
            ' Checking 直印_2 forces the other three options on before they are saved, so all four
            ' stored values are then True.
            If Me.CheckCol_直印_2.Checked Then
                Me.CheckCol_應退_2.Checked = True
                Me.CheckCol_應收未清_2.Checked = True
                Me.CheckCol_應退已清_2.Checked = True
            End If
            ' Each value is stored under the checkbox's own name as its key.
            ini_rw("prnARLIst", "CheckCol_應退_2", Me.CheckCol_應退_2.Checked, True, True)
            ini_rw("prnARLIst", "CheckCol_應收未清_2", Me.CheckCol_應收未清_2.Checked, True, True)
            ini_rw("prnARLIst", "CheckCol_應退已清_2", Me.CheckCol_應退已清_2.Checked, True, True)
            ini_rw("prnARLIst", "CheckCol_直印_2", Me.CheckCol_直印_2.Checked, True, True)
        Catch ex As Exception

        End Try


    End Sub

End Class
