Partial Public Class frmSMailCardX

    ''' <summary>確定寄送: the card mail, on the template shown (saved first, as the test send does), to each member listed (Cdt) who
    ''' has not had this mail today, as gHelp's daily run sends it; then how many went and how many failed.</summary>
    Private Sub Button1_SendCards(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If Cdt.Rows.Count = 0 Then MsgBox_fw(fw("名單內無可寄送的顧客。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        subSaveCard()
        Dim ok As Integer = 0, bad As Integer = 0, msg As String = ""
        lblSend.Visible = True : lblSend.Refresh()
        For Each r As DataRow In Cdt.Rows
            Dim mail As String = Trim(r("UMail") & "")
            If SqlValueP(AdoConn1, "select A01 from TBBEMAILX where C01='C' and C02=? and left(C03,10)=? and C12=?", mail, Cdays(), strfrm) <> "" Then Continue For
            Dim kind As String = Trim(r("kind") & ""), card As String = If(kind = "M", "會員卡", If(kind = "V", "貴賓卡", ""))
            Dim member As Boolean = kind = "C" OrElse card <> ""
            If funStarSMail(mail, r("UTel") & "", r("Uname") & "", If(member, r("A01") & "", ""), If(member, "", r("A01") & ""), card, If(card = "", "", Trim(r("EndDate") & "")), msg) Then ok += 1 Else bad += 1
        Next
        lblSend.Visible = False
        MsgBox_fw(fw("Email傳送成功,共") & ok & fw("封") & If(bad > 0, strNewLine & fw("Email傳送失敗,共") & bad & fw("封"), ""), MsgBoxStyle.OkOnly, "")
    End Sub

End Class
