' Edit commands of the processing order screen. myDataFlag holds the mode: 0 is browse, 1 is new
' (set by cmdAdd), and 2 is edit (set by cmdEdit after its checks). cmdCancel and a successful
' save set it back to 0. cmdUpdate validates the form, then writes the TBB163 header and, through
' DtillUpdate, the lines in one transaction on AdoConn1. It then refills mydt1 from mycnStr and
' moves myRS to the saved number. Locks/UnLocks and SetButtons2 switch the fields and buttons with
' each mode.
Partial Public Class frmBOM

    ''' <summary>
    ''' Starts a new processing order: today's date, the login's staff and warehouse, empty grids,
    ''' fields open.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' This is a placeholder only; cmdUpdate replaces it with a real number from NumberMY
            ' when the order is inserted.
            TxtA01.Text = fw("自動編號")
            TxtC01.Text = Cdays()
            TxtC02.Text = "" : LKC02.Text = "" : TxtC05.Text = "" : TxtC06.Text = ""
            TxtC30.Text = "" : TxtC31.Text = ""
            TxtC08.Text = Pub鎖定員工碼.Trim
            LabC08.Text = Pub鎖定員工姓名.Trim
            ComboC09.SelectedValue = PuWarehouse
            ComboC32.SelectedValue = PuWarehouse
            LabType.Text = ""
            ButtonToOther.Visible = False
            ButtonDeLOther.Visible = False
            LinkLab廠商加工費用.Text = "" : LinkLab廠商加工費用.Tag = ""
            ' cmdUpdate tests this mode to choose the insert over the update.
            myDataFlag = 1
            ShowGrid()
            ShowGrid2()
            ClearPicbox()
            UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            ' If any step fails, the mode falls back to browse (0).
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Opens the current order for editing unless it is processed, system-made or in a closed period.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' If the binding source is empty, there is no record to open.
        If myRS.Count <= 0 Then Exit Sub
        Dim msg As String = ""
        Try
            ' The current record is reshown first, so the checks below run on its stored values
            ' rather than on leftover screen input.
            subShowData(True, False)
            msg = ChackDataDelete()
            ' The closed-period check runs only after the delete rules pass. If it returns False
            ' without a message, a generic error is used so the edit is still blocked.
            If msg.Trim = "" AndAlso Not CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, msg, "") Then
                If msg.Trim = "" Then msg = fw("錯誤!!資料異常!!")
            End If
            If msg.Trim <> "" Then
                ' Raising the error sends control to the Catch, which reports it through ShowMsg
                ' and keeps the mode at browse.
                Err.Description = msg
                Err.Raise(1)
            End If
            myDataFlag = 2
            UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel returns to browse and reshows the stored record, so any unsaved changes on
            ' screen are dropped.
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            subShowData(True, False)
            Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the order header in TBB163 and, through DtillUpdate, its material and cost lines in one
    ''' transaction; a new order gets its number from the date. Then shows it again in browse mode.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim msg As String = ""
        Try
            ' Ending the edits pushes any pending cell values into the bound tables before
            ' validation and DtillUpdate read them.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()
            ' Only an edit repeats the processed/system-made checks, because a new order has no
            ' stored state to check.
            If myDataFlag = 2 Then msg = ChackDataDelete()
            ' Each check appends its own text to msg; an empty msg at the end means every check
            ' passed.
            msg &= ChackFun.ChackDay(TxtC01.Text, fw("日期"), True)
            msg &= ChackFun.ChackData(TxtC05.Text, fw("備註"), 3000, False)
            msg &= ChackFun.ChackData(ComboC09.SelectedValue & "", LabC18.Text, 5, True)
            msg &= ChackFun.ChackData(ComboC32.SelectedValue & "", Label1.Text, 5, True)
            ' The supplier is optional, but a code that is given must exist in TBA006.
            If TxtC02.Text.Trim <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA006 where A01=?", TxtC02.Text.Trim) = "" Then
                msg &= fw("此廠商編號不存在!!")
            End If
            ' The closed period is checked only when the other checks passed, so its message is
            ' not mixed with theirs.
            If msg = "" Then CheckCloseDate(ComboC09.SelectedValue & "", TxtC01.Text, msg, "")
            If msg.Trim <> "" Then
                Err.Description = msg
                Err.Raise(1)
            End If
            With AdoConn1.objCmd
                ' The header, the lines, the log and Pub_Free_Sellp all run on this shared
                ' command, so Commit or Rollback covers them together.
                .Transaction = AdoConn1.Cn.BeginTransaction
                Try
                    ' The order of v matches the placeholders. v(10) is A01, the last parameter in
                    ' both the insert and the update; the insert adds the literals 'A' and '' for
                    ' A02 and C06.
                    Dim v As Object() = {TxtC01.Text.Trim, TxtC02.Text.Trim, TxtC05.Text, TxtC08.Text.Trim, ComboC09.SelectedValue & "",
                                         TxtC30.Text.Trim, TxtC31.Text.Trim, ComboC32.SelectedValue & "", getDay_19(), PubLoginID, Nothing}
                    If myDataFlag = 1 Then
                        ' The number is taken from the order date inside the transaction, so a
                        ' rollback also discards it.
                        TxtA01.Text = NumberMY(AdoConn1, "TBB163", "A01", TxtC01.Text, False)
                        v(10) = TxtA01.Text
                        SqlExecP(AdoConn1, "insert into TBB163 (C01,C02,C05,C08,C09,C30,C31,C32,C17,C19,A01,A02,C06) values (?,?,?,?,?,?,?,?,?,?,?,'A','')", v)
                    Else
                        v(10) = TxtA01.Text.Trim
                        SqlExecP(AdoConn1, "update TBB163 set C01=?,C02=?,C05=?,C08=?,C09=?,C30=?,C31=?,C32=?,C17=?,C19=? where A01=?", v)
                    End If
                    DtillUpdate(AdoConn1)
                    ' The log is written only when PuC41 is "Y", marked "A|" for a new order and
                    ' "E|" for an edit.
                    If PuC41 = "Y" Then
                        funLog(pufunLog_組裝單, TxtA01.Text.Trim, 0, 0, IIf(myDataFlag = 1, "A|", "E|"), ComboC09.SelectedValue, "", "", "", Nothing, "")
                    End If
                    Fun_App9.Pub_Free_Sellp(AdoConn1)
                    .Transaction.Commit()
                Catch ex As Exception
                    ' Parameters are cleared so the next command on the shared objCmd starts
                    ' without stale values. A new order also gets its placeholder back, because
                    ' its number was rolled back.
                    .Parameters.Clear()
                    .Transaction.Rollback()
                    If myDataFlag = 1 Then TxtA01.Text = fw("自動編號")
                    ' Re-raising reaches the outer Catch, which shows the error and skips the
                    ' refresh below.
                    Err.Raise(1)
                End Try
            End With
            ' Pictures are saved after Commit, outside the transaction.
            SavePicBox()
            PrileByReceivedOK = True
            ' For a new order with no PriByReceivedID, the list query mycnStr is rebuilt before
            ' the refill.
            If myDataFlag = 1 AndAlso PriByReceivedID.Trim = "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", True, "")
            End If
            ' mydt1 is refilled from mycnStr, and myRS is then positioned on the saved A01 so the
            ' just-saved order is the one shown.
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = myRS.Find("A01", TxtA01.Text.Trim)
            myDataFlag = 0
            subShowData(True, False)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
