' Arranges the daily sale form's pay buttons and opens a sales report dialog. invoioce_vis sets
' which of Btnpay2, Btnpay2_2 and Btnpay2_3 are visible from the PuC option flags. last_ui_ch then
' reads that visibility to pick btnPay's image and the anchors for ButtonCKPS, ButtonMBOX and
' Button1, so it must run after invoioce_vis.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    Private Sub last_ui_ch()
        ButtonCKPS.Location = Me.Label019.Location
        Me.ButtonMBOX.Location = Me.Label0171.Location
        Me.Button1.Location = Me.Label018.Location
        Me.Button1.Size = Me.ButtonMBOX.Size
        ' Pink when no companion pay button shows or PuC120 is "A"; green only when one companion
        ' shows and PuC120 is not "A".
        If Me.Btnpay2.Visible = False And Me.Btnpay2_2.Visible = False And Me.Btnpay2_3.Visible = False Then
            btnPay.BackgroundImage = My.Resources.icon_Pink2

        Else
            If PuC120 = "A" Then
                btnPay.BackgroundImage = My.Resources.icon_Pink2
            Else
                btnPay.BackgroundImage = My.Resources.green_icon2
            End If
        End If
        ' With Btnpay2 hidden, a second set of label anchors overrides the placement above, and
        ' Button1 takes Btnpay2's size.
        If Me.Btnpay2.Visible = False Then
            ButtonCKPS.Location = Me.Label8.Location
            ButtonMBOX.Location = Me.Label6.Location
            Me.Button1.Location = Me.Label017.Location
            Me.Button1.Size = Btnpay2.Size
        End If
        ':end 按鈕重新定位
    End Sub

    Private Sub invoioce_vis()


        ''電子發票功能250620 
        '選擇 允許開立電子發票時， 選擇發票後，
        If PuC237 = "B" Then
            ' Companions first mirror btnPay, but the Select below can show Btnpay2_2 and
            ' Btnpay2_3 again, so the last check hides all three when btnPay is hidden.
            If btnPay.Visible = True Then

                Btnpay2.Visible = True
                Btnpay2_2.Visible = True
                Btnpay2_3.Visible = True
            Else
                Btnpay2.Visible = False
                Btnpay2_2.Visible = False
                Btnpay2_3.Visible = False
            End If
            Select Case PuC111
                ' For example, PuC111 "H" shows Btnpay2_2 but always hides Btnpay2_3.
                Case "E", "F", "H"
                    Btnpay2_2.Visible = True
                    Btnpay2_3.Visible = True
                    If PuC928 = "B" Then Btnpay2_3.Visible = False
                    If PuC111 = "H" Then Btnpay2_3.Visible = False
                    If PuC241 = "A" Then
                        Btnpay2_2.Visible = False
                        Btnpay2_3.Visible = False
                        If PuC120 = "A" Then
                            Btnpay2.Visible = False
                        End If
                    End If
                    If PuC277 = "A" Then
                        Btnpay2_2.Visible = False
                        Btnpay2_3.Visible = False
                    End If

                Case Else
                    Btnpay2_2.Visible = False
                    Btnpay2_3.Visible = False
            End Select


            If PuC120 = "B" Then

                Btnpay2.Visible = False
                Btnpay2_2.Visible = False
                Btnpay2_3.Visible = False
            ElseIf PuC120 = "A" Then
                Btnpay2_2.Size = Btnpay2.Size '確保大小 宣告一樣
                ' Btnpay2_2 overlays Btnpay2; a Btnpay2_2 width of 120 gives Btnpay2_3 a width of
                ' 100.
                Btnpay2_2.Location = Btnpay2.Location

                Btnpay2_3.Width = Btnpay2_2.Width - 20
            End If
            If btnPay.Visible = False Then
                Btnpay2.Visible = False
                Btnpay2_2.Visible = False
                Btnpay2_3.Visible = False
            End If
        Else
            Btnpay2.Visible = False
            Btnpay2_2.Visible = False
            Btnpay2_3.Visible = False
        End If

    End Sub

    Private Sub 報表StripMenuItem1_Click(sender As Object, e As EventArgs) Handles 報表StripMenuItem1.Click
        ' Returns without opening the report when the F04 permission check fails.
        If MLogin.pro_mode_all("F04", True, True, "") = False Then Return

        Dim f1 As New frmMainprnSale2
        f1.Owner = Me

        Fun_Days.DIMSUB(f1)
        f1.ButtonS1.Checked = True
        f1.ShowDialog()

    End Sub

End Class
