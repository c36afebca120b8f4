''' <summary>儲值餘額變更 (修改儲值 of prnCardEditDiff): sets the stored value of the card number given or typed (frmCardAdd2: a customer's points).</summary>
Public Class frmCardAdd
    Dim lReturn As Boolean = False
    Dim myOld As String = ""
    Protected Overridable ReadOnly Property bolPoints As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub frmCardAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>Shows the balance of cCardNo; True when 確定 changed it.</summary>
    Public Function g_Help(ByVal cCardNo As String) As Boolean
        TxtCardNo.Text = cCardNo
        ShowBalance()
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ShowBalance()
        myOld = ""
        If TxtCardNo.Text.Trim <> "" Then
            Try
                myOld = CardBalanceOf(AdoConn1, bolPoints, TxtCardNo.Text)
            Catch ex As Exception
                ShowMsg(Me, ex, Err)
            End Try
        End If
        LabBalance.Text = If(myOld = "", fw("查無資料"), FormatRound(myOld, False, False))
        TxtValue.Text = ""
    End Sub

    Private Sub TxtCardNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCardNo.Validated
        ShowBalance()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim msg As String = ""
        If myOld = "" Then
            MsgBox_fw(fw("查無資料"))
        ElseIf Not IsNumeric(TxtValue.Text) Then
            MsgBox_fw(fw("請輸入數字"))
        ElseIf CardBalanceSet(AdoConn1, bolPoints, TxtCardNo.Text, CDBL_X(myOld), CDBL_X(TxtValue.Text), TxtMemo.Text, msg) Then
            lReturn = True
            Close()
        Else
            MsgBox_fw(msg)
        End If
    End Sub
End Class
