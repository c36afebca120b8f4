' Opens the form as a modal dialog and handles its function keys. gHelp stores the caller's
' arguments in form fields and resets the result flag before calling ShowDialog. The form's other
' code can then read those fields and set the flag that gHelp returns once the dialog closes.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks

Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Util

Imports ZXing
Imports ZXing.Common
Imports ZXing.Rendering
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal ByReceivedIDIn As String = "") As Boolean

        ' Reset before showing, so a dialog closed without anything setting the flag returns
        ' False.
        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        myByReceivedIDIn = ByReceivedIDIn

        Me.ShowDialog()
        Return PrileByReceivedOK
    End Function

    Private Sub frmPurchase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, True, myFromID)
        End If

        ' The F8 handling above runs even when myDataFlag is 0; the keys below respond only when
        ' it is nonzero.
        If myDataFlag = 0 Then Exit Sub
        Try
            Select Case e.KeyCode
                Case Keys.F1
                    If TxtIn.Focused = False Then
                        TxtIn.Focus()
                    Else
                        ' Pressing F1 while TxtIn already has focus toggles CheckBox2 between Tag
                        ' A and Tag B and relabels it to match. For example, Tag A becomes Tag B
                        ' with the 商品代碼 text.
                        If CheckBox2.Tag = "A" Then
                            CheckBox2.Text = Fw("商品代碼")
                            CheckBox2.Tag = "B"
                        Else
                            CheckBox2.Text = Fw("商品條碼")
                            CheckBox2.Tag = "A"
                        End If
                    End If
                    TxtIn.Focus()

                Case Keys.F2

                Case Keys.F3
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub
End Class
