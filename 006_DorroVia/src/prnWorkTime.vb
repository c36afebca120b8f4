' Lets the user view and save the workday start and end times and an optional break window. On
' load it reads columns C734 to C737 from TBA001 into four text boxes. Clicking Button1 validates
' them and writes all four back in one UPDATE, then closes the form. Each validation failure sets
' Err.Description and raises, and the single Catch shows that text.
Imports EZTSlogic

Public Class prnWorkTime
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SB As New System.Text.StringBuilder
        ' The checks run in order and the first one that raises skips the save entirely, leaving
        ' the form open for correction.
        Try
            ' Prefixing a fixed date makes IsDate judge only the time part, e.g. "08:30" is tested
            ' as "2018/01/01 08:30".
            If IsDate("2018/01/01 " & TxtBTime.Text.Trim) = False Then
                Err.Description = "請輸入正確【上班時間】"
                Err.Raise(1)
            End If
            If IsDate("2018/01/01 " & TxtETime.Text.Trim) = False Then
                Err.Description = "請輸入正確【下班時間】"
                Err.Raise(1)
            End If

            ' Every character for which CLEN returns 2 is rejected with the full-width message;
            ' the same scan repeats for all four boxes.
            Dim i As Integer
            For i = 1 To TxtBTime.Text.Length
                If CLEN(Mid$(TxtBTime.Text.Trim, i, 1)) = 2 Then
                    Err.Description = "不可輸入全形數字。"
                    Err.Raise(1)
                    Exit For
                End If
            Next

            For i = 1 To TxtETime.Text.Length
                If CLEN(Mid$(TxtETime.Text.Trim, i, 1)) = 2 Then
                    Err.Description = "不可輸入全形數字。"
                    Err.Raise(1)
                    Exit For
                End If
            Next

            For i = 1 To MaskedTxtC737.Text.Length
                If CLEN(Mid$(MaskedTxtC737.Text.Trim, i, 1)) = 2 Then
                    Err.Description = "不可輸入全形數字。"
                    Err.Raise(1)
                    Exit For
                End If
            Next
            For i = 1 To MaskedTxtC736.Text.Length
                If CLEN(Mid$(MaskedTxtC736.Text.Trim, i, 1)) = 2 Then
                    Err.Description = "不可輸入全形數字。"
                    Err.Raise(1)
                    Exit For
                End If
            Next

            ' The break is optional: if either break box is not a valid time, both are blanked, so
            ' an empty break is saved and the ordering checks below are skipped.
            If (IsDate("2018/01/01 " & MaskedTxtC736.Text.Trim) And IsDate("2018/01/01 " & MaskedTxtC737.Text.Trim)) = False Then
                MaskedTxtC736.Text = ""
                MaskedTxtC737.Text = ""
            End If

            ' These comparisons are on the trimmed text, not on parsed dates. Example: work 09:00
            ' to 18:00 with a break of 12:00 to 13:00 passes all three; a break of 12:00 to 12:00
            ' fails the first.
            If IsDate("2018/01/01 " & MaskedTxtC736.Text.Trim) = True And IsDate("2018/01/01 " & MaskedTxtC737.Text.Trim) = True Then
                If MaskedTxtC737.Text.Trim <= MaskedTxtC736.Text.Trim Then
                    Err.Description = "錯誤!!" & vbCrLf2 & "【結束休息時間】不可以與【開始休息時間】" & vbCrLf2 & "相同或者比他時間小。"
                    Err.Raise(1)
                End If
                If MaskedTxtC736.Text.Trim <= TxtBTime.Text.Trim Then
                    Err.Description = "錯誤!!" & vbCrLf2 & "【開始休息時間】不可以與【上班時間】" & vbCrLf2 & "相同或者比他時間小。"
                    Err.Raise(1)
                End If
                If TxtETime.Text.Trim <= MaskedTxtC737.Text.Trim Then
                    Err.Description = "錯誤!!" & vbCrLf2 & "【結束休息時間】不可以與【下班時間】" & vbCrLf2 & "相同或者比他時間大。"
                    Err.Raise(1)
                End If
            End If

            ' The UPDATE has no WHERE clause, so these four columns are set on every row of
            ' TBA001; the load handler reads back only the first row.
            SB.Clear()
            SB.AppendLine("Update TBA001 set")
            SB.AppendLine(String.Format("C734={0},", SqlInsert(TxtBTime.Text, False)))
            SB.AppendLine(String.Format("C735={0},", SqlInsert(TxtETime.Text, False)))
            SB.AppendLine(String.Format("C736={0},", SqlInsert(MaskedTxtC736.Text, False)))
            SB.AppendLine(String.Format("C737={0}", SqlInsert(MaskedTxtC737.Text, False)))

            Exec_Sql(AdoConn1, SB.ToString, 0, True, "")
            MsgBox_fw("設定完成", MsgBoxStyle.OkOnly, "")
            Me.Close()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the boxes from stored settings before the user edits them, then colours all four with
    ''' UnLockColor.
    ''' </summary>
    Private Sub prnWorkTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Dim SB As New System.Text.StringBuilder
        Dim MyTB As DataTable = New DataTable
        Dim ErrMsg As String = ""
        SB.Clear()
        SB.AppendLine("select C734,C735,C736,C737 from TBA001")
        MyTB = AdoConn1.GetDataTable(AdoConn1, SB.ToString, ErrMsg)
        ' On a read error the message is shown and the handler exits, leaving the boxes at their
        ' designer values and colours.
        If ErrMsg <> "" Then
            MsgBox_fw(ErrMsg, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' Only the first row is used; a NULL or blank column (NULL & "" yields "") leaves that
        ' box's existing text unchanged.
        If MyTB.Rows.Count > 0 Then
            If Trim(MyTB.Rows(0).Item("C734") & "") <> "" Then TxtBTime.Text = Trim(MyTB.Rows(0).Item("C734") & "")
            If Trim(MyTB.Rows(0).Item("C735") & "") <> "" Then TxtETime.Text = Trim(MyTB.Rows(0).Item("C735") & "")
            If Trim(MyTB.Rows(0).Item("C736") & "") <> "" Then MaskedTxtC736.Text = Trim(MyTB.Rows(0).Item("C736") & "")
            If Trim(MyTB.Rows(0).Item("C737") & "") <> "" Then MaskedTxtC737.Text = Trim(MyTB.Rows(0).Item("C737") & "")
        End If
        TxtBTime.BackColor = UnLockColor
        TxtETime.BackColor = UnLockColor
        MaskedTxtC736.BackColor = UnLockColor
        MaskedTxtC737.BackColor = UnLockColor
    End Sub
End Class
