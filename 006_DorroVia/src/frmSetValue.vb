''' <summary>
''' Edits one value named by Labelname.Tag, and only the email tag is handled. Loading shows
''' PuStoreMail; cmdOK checks the address, writes it to TBA001, updates PuStoreMail and closes.
''' </summary>
Public Class frmSetValue

    ''' <summary>
    ''' Labelname.Tag names the value to set; "email" is the store mail (TBA001.C03, PuStoreMail).
    ''' </summary>
    Private Sub frmSetValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("設定")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If Labelname.Tag & "" = "email" Then TxtValue.Text = PuStoreMail
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If Labelname.Tag & "" = "email" Then
                ' An invalid address keeps the form open for correction.
                If CheckEmailTXT(TxtValue.Text.Trim) = False Then
                    MsgBox_fw(fw("您的Email格式錯誤，請填上正確的Email"), MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
                With AdoConn1.objCmd
                    ' With no WHERE clause, every TBA001 row gets the address.
                    .CommandText = "Update TBA001 Set C03=?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("C03", TxtValue.Text.Trim)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
                ' The cached value changes only after the update has succeeded.
                PuStoreMail = TxtValue.Text.Trim
            End If
            ' Any other tag closes without saving anything.
            Close()
        Catch ex As Exception
            ' The parameter clearing above is skipped on failure, so it is done here.
            AdoConn1.objCmd.Parameters.Clear()
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
