' Shows the purchase form as a modal dialog through gHelp, which stores the caller's received ID,
' edit flag and inbound ID in form fields and returns whether the OK flag was set by the time the
' dialog closed. The key handler lets F8 show permissions at any time; F1 focuses TxtIn or, if it
' is already focused, toggles CheckBox2 between product-code and product-barcode modes.
Imports EzTooL.Fun_DB
Imports EzTooL.Fun_Grid
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_STR
Imports EzTooL.Fun_Lang
Imports EzTooL.Fun_App
Imports EzTooL.Fun_ERP
Imports EzTooL.Fun_Print


Imports EzTooL.Fun_QRCode
Imports EzTooL.Fun_frmAuto
Imports EzTooL.Fun_History

Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    '***************************************************************************************************

    '***************************************************************************************************

    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal ByReceivedIDIn As String = "") As Boolean
        ' Reset first so a dialog closed without setting the flag returns False.
        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        myByReceivedIDIn = ByReceivedIDIn

        ' Blocks until the form closes, so the return reads the flag's final value.
        Me.ShowDialog()

        Return PrileByReceivedOK
    End Function

    Private Sub frmPurchase_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' Checked before the myDataFlag test, so F8 works even when that flag is 0.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
        If myDataFlag = 0 Then Exit Sub


        Try
            Select Case e.KeyCode
                Case Keys.F1
                    If TxtIn.Focused = False Then
                        TxtIn.Focus()
                    Else
                        ' Tag "A" pairs with the barcode label and "B" with the code label; each
                        ' F1 while TxtIn has focus flips between them.
                        If CheckBox2.Tag = "A" Then
                            CheckBox2.Text = Fun_frmAuto.fw("商品代碼")
                            CheckBox2.Tag = "B"
                        Else
                            CheckBox2.Text = Fun_frmAuto.fw("商品條碼")
                            CheckBox2.Tag = "A"
                        End If
                    End If
                    TxtIn.Focus()
                Case Keys.F2
                Case Keys.F3

            End Select

        Catch ex As Exception
            ' Errors go to ShowMsg instead of escaping the key event.
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

End Class
