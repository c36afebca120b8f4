' Opens the form as a modal dialog that records the caller's IDs and edit flag in form fields,
' then returns whatever success flag was set while it was open; F8 opens a power view at any time,
' and F1 works only while myDataFlag is nonzero.
Option Explicit On
Imports EzTooL.Fun_App
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_DB
Imports EzTooL.Fun_frmAuto
Imports EZTSlogic

Partial Public Class frmPurchase3
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal ByReceivedIDIn As String = "") As Boolean
        ' Resetting the flag before ShowDialog makes the result reflect only this showing, so it
        ' stays False unless set while the dialog is open.
        PrileByReceivedOK = False           'myDataFlag前面
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit

        myByReceivedIDIn = ByReceivedIDIn
        ShowDialog()
        Return PrileByReceivedOK
    End Function
    Private Sub frmPurchase_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, True, myFromID)
        End If

        ' F8 is handled before this check, so it works even when myDataFlag is 0.
        If myDataFlag = 0 Then Exit Sub

        Try
            Select Case e.KeyCode
                Case Keys.F1
                    ' The first F1 only focuses TxtIn. A later F1 toggles CheckBox2: Tag "A"
                    ' becomes "B" with the 商品代碼 label, and any other Tag becomes "A".
                    If Not TxtIn.Focused Then
                        TxtIn.Focus()
                    ElseIf CheckBox2.Tag = "A" Then
                        CheckBox2.Text = fw("商品代碼")
                        CheckBox2.Tag = "B"
                    Else
                        CheckBox2.Text = fw("商品條碼")
                        CheckBox2.Tag = "A"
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
