' Both entry functions clear the result flag, store their arguments in the form's fields, show the
' form modally and return the flag once the dialog closes, so code run while the form is open must
' set PrileByReceivedOK for a caller to see True. The key handler always acts on F8, but ignores
' other keys while myDataFlag is 0.
Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form


    Public Function gHelp(ByReceivedID As String, Optional bolEdit As Boolean = True) As Boolean
        ' Reset before showing, so a result left from an earlier showing is never returned.
        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        Me.ShowDialog()
        Return PrileByReceivedOK
    End Function
    Public Function gHelp1(ByVal s單號 As String, s日期 As String, s據點 As String) As Boolean
        PrileByReceivedOK = False
        my_s採購單號 = s單號
        my_s採購日期 = s日期
        my_s採購據點 = s據點
        Me.ShowDialog()
        Return PrileByReceivedOK
    End Function

    Private Sub frmItemReceived_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.F8 Then
            Call Power_show(Me, True, myFromID)
        End If
        If myDataFlag = 0 Then
            Return
        End If

        Try
            Select Case e.KeyCode

                Case Keys.F1 ''說明鍵
                    ' The first F1 press only moves focus to TxtIn; the caption toggles only when
                    ' TxtIn already has focus.
                    If Not Me.TxtIn.Focused Then
                        Me.TxtIn.Focus()
                    ElseIf Me.CheckBox2.Tag = "A" Then
                        Me.CheckBox2.Text = fw("商品代碼")
                        Me.CheckBox2.Tag = "B"
                    Else
                        Me.CheckBox2.Text = fw("商品條碼")
                        Me.CheckBox2.Tag = "A"
                    End If
                    Me.TxtIn.Focus()
                Case Keys.F2

                Case Keys.F3
            End Select

        Catch ex As Exception
            ' Exceptions are handled here instead of leaving the event handler.
            Call ShowMsg(Me, ex, Err, "", False)

        End Try
    End Sub

End Class
