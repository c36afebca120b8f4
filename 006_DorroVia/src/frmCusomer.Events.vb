' Drives the customer screen's tab switching, cancelling an edit and deleting a customer. These
' share myRS, the binding source over mydt, and myDataFlag, the add/edit mode. mycnStr holds the
' query the list was loaded with. A delete runs inside one transaction on AdoConn1's command, then
' reloads mydt from mycnStr and restores the list position.
Partial Public Class frmCusomer

    ''' <summary>
    ''' The seven tab buttons: each shows its own list (1 the customers, 2 the sales, 3 the buying
    ''' habits, 4 the service records, 5 the tickets, 6 the item lines, 7 the follow-ups) and hides
    ''' the others; the lists of a period get the date panel and are queried at once.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged,
            RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged also fires for the button being unchecked, and this skip keeps each
        ' switch from running twice.
        If Not rb.Checked Then Exit Sub
        Dim grids() As DataGridView = {DataGridView1, DataGridView2, DataGridView3, DataGridView4, DataGridView5, DataGridView6, DataGridView7}
        Dim radios() As RadioButton = {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6, RadioButton7}
        ' radios and grids share one order, so grids(n) is the list of the chosen tab.
        Dim n As Integer = Array.IndexOf(radios, rb)
        For i As Integer = 0 To grids.Length - 1
            grids(i).Visible = (i = n)
        Next
        ' Only tabs 2, 3, 5, 6 and 7 are period lists that need the date panel.
        panDate.Visible = (rb IsNot RadioButton1 AndAlso rb IsNot RadioButton4)
        lblMsg.Visible = (rb Is RadioButton4)
        ComboTrack.Visible = (rb Is RadioButton7)
        Try
            ' The period query needs a customer code, so a tab switch with TxtA01 empty only
            ' changes which list is visible.
            If panDate.Visible AndAlso TxtA01.Text.Trim <> "" Then btnQry_Click(btnQry, System.EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            LabelMSG.Visible = False
            ' Leaves add (1) or edit (2) mode before the record is redisplayed.
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            Locks()
            ' Redisplays the stored record, which discards whatever was typed.
            subShowData(True)
            rs_now(DataGridView1, myRS)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Deletes the current customer after confirmation, unless sales still name them; then reloads the list.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count <= 0 Then Exit Sub
        Dim id As String = (myRS.Current("A01") & "").Trim
        Dim p As Integer = myRS.Position
        Try
            ' Any sale whose C04 names this customer blocks the delete. Err.Raise jumps to the
            ' outer Catch, which shows the message.
            If SqlValueP(AdoConn1, "select top 1 A01 from TBB009 where C04=?", id) <> "" Then
                Err.Description = fw("此顧客已有消費記錄，無法刪除。")
                Err.Raise(1)
            End If
            ' Declining exits before any transaction is opened.
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & id, vbOKCancel, PuMsgHand) <> vbOK Then Exit Sub
            ' The delete, the log entry and Pub_Free_Sellp commit or roll back together.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                SqlExecP(AdoConn1, "delete from TBA037 where A01=?", id)
                If PuC41 = "Y" Then funLog(pufunLog_顧客, "", 0, 0, "D|" & TxtC02.Text.Trim, "", "", "", "", Nothing, "")
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                ' Rethrows after the rollback, so the outer Catch reports the failure and the list
                ' is not reloaded.
                Err.Raise(1)
            End Try
            mydt.Clear()
            ' Reloads with the same query the screen was opened or searched with, so the list
            ' keeps its filter.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            ' Clamps the old position. Deleting row 4 of 5 leaves 4 rows, so the position becomes
            ' 3, and an empty list gives -1.
            myRS.Position = Math.Min(p, myRS.Count - 1)
            subShowData(True)
            rs_now(DataGridView1, myRS)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
