' Saves the bundle screen: the code, name and dates are checked first, the TBA011 row and its
' lines are written under one transaction on the shared AdoConn1 command, and any failure is
' raised through Err so that one handler shows it.
Partial Public Class frmItemGroup

    ''' <summary>
    ''' Saves the bundle: its TBA011 row (C51='Y') and, through DtillUpdate, its item and service
    ''' lines, in one transaction; then shows the saved bundle again in browse mode.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim tmp As String = ""
        Try
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()
            ' For a new bundle (myDataFlag 1), fun_newItem_CodeGet may supply TxtA01; when it
            ' fails, tmp holds the reason.
            If myDataFlag = 1 AndAlso Not fun_newItem_CodeGet(fw("組合商品"), TxtA01, tmp) Then
                Err.Description = tmp
                Err.Raise(1)
            End If
            ' Each check returns "" when it passes, so tmp stays empty only if the code (at most
            ' 26), the name (at most 255) and the optional dates are all valid.
            tmp = ChackFun.ChackData(TxtA01.Text, fw("代碼"), 26, True)
            tmp &= ChackFun.ChackData(TxtC01.Text, fw("名稱"), 255, True)
            tmp &= ChackFun.ChackDay(TxtC52.Text, fw("開始日"), False) & ChackFun.ChackDay(TxtC53.Text, fw("結束日"), False)
            If tmp <> "" Then
                Err.Description = tmp
                Err.Raise(1)
            End If
            AA03.Text = fw("存檔中..........")
            AA03.Visible = True
            ' DoEvents lets the saving label paint before the blocking database work starts.
            Application.DoEvents()
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    If myDataFlag = 1 Then
                        ' Both statements take ten ? values in one order with A01 last, so the
                        ' same value list fits insert and update; the insert also sets C17 to
                        ' empty and C51 to 'Y'.
                        .CommandText = "insert into TBA011 (C01,C04,C07,C27,C30,C38,C39,C52,C53,C17,C51,A01) values (?,?,?,?,?,?,?,?,?,'','Y',?)"
                    Else
                        .CommandText = "update TBA011 set C01=?,C04=?,C07=?,C27=?,C30=?,C38=?,C39=?,C52=?,C53=? where A01=?"
                    End If
                    .Parameters.Clear()
                    For Each v As Object In New Object() {TxtC01.Text.Trim, ComboC04.SelectedValue & "", ComboC07.SelectedValue & "", IIf(CheckC27.Checked, "Y", ""),
                                                          TxtC30.Text.Trim, txtC38.Text.Trim, txtC39.Text.Trim, TxtC52.Text.Trim, TxtC53.Text.Trim, TxtA01.Text.Trim}
                        .Parameters.AddWithValue("?", v)
                    Next
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                    DtillUpdate(AdoConn1)
                    If PuC41 = "Y" Then funLog("H", "", 0, 0, IIf(myDataFlag = 1, "A|", "E|") & TxtC01.Text.Trim, "")
                    Pub_Free_Sellp(AdoConn1)
                    .Transaction.Commit()
                Catch ex As Exception
                    ' The parameters are cleared before rollback so that the shared command does
                    ' not keep this save's values.
                    .Parameters.Clear()
                    .Transaction.Rollback()
                    Err.Raise(1)
                End Try
            End With
            ' A new bundle joins the browsed list, which is then placed on it.
            If myDataFlag = 1 Then
                mydt1.Rows.Add(TxtA01.Text.Trim)
                myRS.ResetBindings(False)
            End If
            myRS.Position = myRS.Find("A01", TxtA01.Text.Trim)
            myDataFlag = 0
            subShowData(True, TxtA01.Text.Trim)
            Locks()
            SetButtons2(True, True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The label is hidden whether the save succeeded or failed.
            AA03.Visible = False
        End Try
    End Sub

End Class
