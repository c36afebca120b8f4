' Handles the payables query form's query button and customer-code box. cmdQuest hides the grid
' behind AA03 while showGrid runs and restores both whatever happens. Enter in txtC04 turns the
' typed text into a customer code, with its name in LabC04.
Partial Public Class prnAPLIstP2

    ''' <summary>Runs the query into the grid, as prnARListP2 does; Finally shows the grid again.</summary>
    Private Sub cmdQuest_Click(sender As Object, e As EventArgs) Handles cmdQuest.Click
        Bold_index = -1
        DataGridView1.Visible = False
        AA03.Visible = True
        sub_FormLoadMose(True)
        Try
            showGrid()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            DataGridView1.Visible = True
            AA03.Visible = False
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Enter looks the customer up by name (顧客) or by part of its code (顧客代碼).</summary>
    Private Sub txtC04_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtC04.KeyPress
        ' A lookup happens only on Enter in an editable, non-blank box.
        If txtC04.ReadOnly Or txtC04.Text.Trim = "" Or e.KeyChar <> Chr(13) Then Exit Sub
        Dim getmsg1 As String = "", getmsg2 As String = ""
        Try
            If LinkLabel2.Text = "顧客" Then
                If Fun_App.sub_Get_Cusid(txtC04.Text, getmsg1, getmsg2) AndAlso getmsg1 <> "" Then
                    txtC04.Text = getmsg1 : LabC04.Text = getmsg2
                End If
            Else
                ' The code search matches any A01 that contains the typed text. One match fills
                ' code and name, several open the picker, and none clears both boxes and reports
                ' through the Catch.
                Dim dt As DataTable = SqlTableP(AdoConn1, " select A01,C02 from TBA037 where A01 like ?", "%" & txtC04.Text & "%")
                If dt.Rows.Count = 1 Then
                    txtC04.Text = Trim(dt.Rows(0).Item("A01") & "")
                    LabC04.Text = Trim(dt.Rows(0).Item("C02") & "")
                ElseIf dt.Rows.Count > 1 Then
                    txtC04_DoubleClick(txtC04, EventArgs.Empty)
                Else
                    Err.Description = Fun_frmAuto.fw("無此顧客【" & txtC04.Text & "】")
                    txtC04.Text = "" : LabC04.Text = ""
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
