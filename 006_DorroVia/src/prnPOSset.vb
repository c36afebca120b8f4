Public Class prnPOSset
    ''' <summary>
    ''' Renames one button of the open checkout screen: LabelCrlID holds the button's name,
    ''' LabelCtrName its caption and LabelKINDID the kind of key.
    ''' </summary>
    Public Sub prnPOSset_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then TxtName.Text = LabelCtrName.Text
    End Sub

    Private Sub prnPOSset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("按鍵設定")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim frmPos As Form = Application.OpenForms("frmDailySalePOSEZ")
        If frmPos IsNot Nothing Then
            Dim found() As Control = frmPos.Controls.Find(LabelCrlID.Text, True)
            If found.Length > 0 Then found(0).Text = TxtName.Text
        End If
        LabelCtrName.Text = TxtName.Text
        Me.Visible = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Visible = False
    End Sub
End Class
