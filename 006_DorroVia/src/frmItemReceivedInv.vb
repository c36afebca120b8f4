' Lets the user edit the invoice number (C23) of one TBB014 record: gHelp passes in the record key
' and current text, shows the form modally and returns the saved text. Saving validates the number
' through fun_ck_廠商單號_發票 first, and bInput tells gHelp whether the user cancelled.
Imports EzTooL.MBast
Imports System.Text
Imports EZTSlogic

Public Class frmItemReceivedInv
    Dim sNO As String = ""
    Dim sType As String = ""
    Dim sMessage As String = ""
    Dim bInput As Boolean = True

    ''' <summary>
    ''' The Boolean result is converted to the String return type, giving "True" or "False"; bInput
    ''' stays True unless Button2 is clicked.
    ''' </summary>
    Public Function gHelp(sNOData As String, ByRef sMessageData As String) As String
        sNO = sNOData
        sMessage = sMessageData
        Me.ShowDialog()
        sMessageData = sMessage

        If bInput Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub frmItemReceivedInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        TxtC23.Text = sMessage
        TxtC23.BackColor = Fun_Days.UnLockColor
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The modal dialog ends only after this handler returns, so bInput is already False when
        ' gHelp reads it.
        Me.Close()
        bInput = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Update
        Dim str As New StringBuilder
        Dim sSql As String = ""
        Dim sErr As String = ""

        Try
            Dim dt As New Data.DataTable

            sSql = " select A01,C02,C15,C23 from TBB014 "
            sSql = sSql & String.Format(" where A01={0}", SqlInsert(sNO, False))
            dt = AdoConn1.GetDataTable(AdoConn1, sSql, sErr)
            ' With no matching TBB014 row the check is skipped; a failed check raises sErr, which
            ' the catch shows while the form stays open.
            If dt.Rows.Count > 0 Then
                If fun_ck_廠商單號_發票(sNO & "", dt.Rows(0)("C02") & "", dt.Rows(0)("C15") & "", TxtC23.Text & "", sErr) = False Then
                    Err.Description = sErr
                    Err.Raise(1)
                End If
            End If

            str.Clear()
            str.AppendLine(String.Format("Update TBB014 set C23={0},", SqlInsert(TxtC23.Text, False)))
            str.AppendLine(String.Format("C27={0},", SqlInsert(Now.ToString("yyyy/MM/dd HH:mm:ss"), False)))
            str.AppendLine(String.Format("C29={0}", SqlInsert(PubLoginID, False)))
            str.AppendLine(String.Format("where A01={0}", SqlInsert(sNO, False)))

            Exec_Sql(AdoConn1, str.ToString(), 0, True, "")

            MsgBox_fw("更新發票號碼完成", MsgBoxStyle.OkOnly, "")

            ' sMessage changes only after a successful update, so a cancelled or failed save hands
            ' back the original text.
            sMessage = TxtC23.Text
            Me.Close()

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
