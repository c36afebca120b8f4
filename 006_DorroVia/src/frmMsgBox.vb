''' <summary>
''' The program's own message box: "Ok" one button, "YesNo" two, "Other"/"OtherOK" two buttons
''' with the captions given. True when the first button (Ok/Yes/btn1) is chosen.
''' </summary>
Public Class frmMsgBox
    Public Function funMsgbox(ByVal strMsg As String, Optional ByVal strType As String = "Ok", Optional ByVal strTit As String = "", Optional ByVal strBtn1 As String = "", Optional ByVal strBtn2 As String = "", Optional ByVal bolErr As Boolean = False, Optional ByVal bolWarn As Boolean = False) As Boolean
        Text = If(strTit = "", Application.ProductName, strTit)
        Icon = AppFromIcon()
        lblMsg.Text = strMsg
        lblMsg.ForeColor = If(bolErr, Color.Red, If(bolWarn, Color.Blue, SystemColors.ControlText))
        Select Case strType.ToLower
            Case "yesno"
                btn1.Text = fw("是") : btn2.Text = fw("否") : btn2.Visible = True
            Case "other", "otherok"
                btn1.Text = strBtn1 : btn2.Text = strBtn2 : btn2.Visible = strBtn2 <> ""
            Case Else
                btn1.Text = fw("確定") : btn2.Visible = False
        End Select
        Return ShowDialog() = DialogResult.OK
    End Function
End Class
