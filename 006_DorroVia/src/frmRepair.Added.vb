' Shows, deletes and gathers print data for the repair order at myRS.Current, stored in TBB179
' with its lines in TBB180, TBB181 and TBB181GS. cmdDelete_Click removes all four in one
' transaction, then calls subShowData to redraw the header, grid and totals for whichever row myRS
' now points to.
Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, AddressOf custax)
    End Sub

    ''' <summary>The current repair order of myRS (TBB179) in the header, blank when there is none; then its services (TBB180)
    ''' and items (TBB181) and the totals. A copy (bolCopy) keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        ' When myRS is empty, Nothing is passed, so the header shows blank and the later row
        ' checks skip the optional columns.
        Dim row As DataRowView = frmCustOrder.FullRow(AdoConn1, "TBB179", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        If row IsNot Nothing Then LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "14", TxtA01.Text.Trim)
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C47") Then
            LabelC46.Text = Trim(row("C47") & "")
            ' A blank C47 shows the default receivables caption; otherwise the C01 name for that
            ' code is looked up in TBB009AC.
            LabC37.Text = If(LabelC46.Text = "", fw("應收帳款"), SqlP_Get(AdoConn1, "select C01 from TBB009AC where A01=?", LabelC46.Text))
        End If
        linkC33.Tag = If(row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C33"), Trim(row("C33") & ""), "") : linkC33.Visible = (linkC33.Tag <> "")
        If OpBoolShowGrid Then
            ShowGrid()
            SamMoney(True, False, True)
        End If
        ' The loaded lines stay; only the number becomes the auto-number placeholder, and
        ' myDataFlag becomes 1.
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub

    ''' <summary>Deletes the current repair order with its lines, after the warehouse and closing-date checks.</summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim msg As String = ""
        Try
            If myRS.Count <= 0 Then Exit Sub
            Dim A01 As String = myRS.Current("A01") & ""
            ' Err.Raise jumps to the outer Catch, so a failed warehouse or closing-date check
            ' shows msg and nothing is deleted.
            If Not fun_chack單據倉庫(ComboC63.SelectedValue, msg) Then Err.Description = msg : Err.Raise(1)
            If Not CheckCloseDate(ComboC63.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            If Not bol_del AndAlso MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                ' Child tables go first and the TBB179 head last; any failure rolls back all four
                ' and is rethrown to the outer handler.
                For Each tb As String In {"TBB181GS", "TBB181", "TBB180", "TBB179"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=?", A01)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' The local row is removed only after the commit, so a failed delete leaves the list
            ' unchanged.
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>The repair order's head, services and parts for the A4 sheet.</summary>
    Private Sub Sub_PrnA4_SQL(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, ByVal strA01 As String, ByVal strA02 As String, ByRef formx As Form)
        sub_PrnA58_78_SQL(tbx, tby, tbz, strA01, strA02, formx)
    End Sub
End Class
