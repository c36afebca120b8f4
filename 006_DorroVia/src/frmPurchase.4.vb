' Drives event handlers on the purchase form that open payment, voucher, summons and
' payment-request dialogs and then refresh the form from TBB022 through the shared AdoConn1
' command and adapter. The handlers also load orders picked in frmPurchaseToPO into mydt1 and
' rebind myRS. They let the user pick the C21 date and write it straight to TBB022, but only while
' C06 is not "Y". Other routines bold grid cells and show LinkLabel1 from C05.
Imports System.Globalization
Imports System.Text


Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column index that sub_gridfontMax compares against column 9.
    ''' </summary>
    Private Const ColC06 As Integer = 12
#Region " Layout "
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        Dim strSQL As String = ""
        ' A Tag with both "未" and "尚餘" asks the user: Yes opens frmAPToReverseAll and No opens
        ' frmAPToReverse. A Tag with "未" but no "尚餘" goes straight to frmAPToReverseAll, and any
        ' other Tag opens frmAPToReverse.
        If Fun_Days.InStr_fw(LabelPAY1.Tag, "未") <> 0 Then
            If Fun_Days.InStr_fw(LabelPAY1.Tag, "尚餘") <> 0 Then
                If Fun_Days.MsgBox_fw(fw("是否要進行付款作業?") + Fun_Days.vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes Then
                    Dim f As New frmAPToReverseAll
                    f.Owner = Me
                    f.ShowDialog()
                Else
                    Dim g As New frmAPToReverse
                    g.Owner = Me
                    g.ShowDialog()
                End If
            Else
                Dim g As New frmAPToReverseAll
                g.Owner = Me
                g.ShowDialog()
            End If
        Else '查看所有傳票
            Dim g As New frmAPToReverse
            g.Owner = Me
            g.ShowDialog()
        End If

        ' Runs after the dialog closes, so C25 and C29 are read again and the label reflects
        ' payments made in the dialog. With no matching row, the label text and Tag are cleared.
        Dim dt As New DataTable
        If TxtA01.Text.Trim <> "" Then
            strSQL = " select C25,C29 from TBB022 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & ""
            strSQL &= " and A02='" & Replace(ComboA02.SelectedValue & "", "'", "''") & "'"
            With Fun_Days.AdoConn1
                .objCmd.CommandText = strSQL
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(dt)
            End With
            If dt.Rows.Count <> 0 Then
                show_should(dt.Rows(0)("C25").ToString.Trim, dt.Rows(0)("C29").ToString.Trim)
            Else
                Me.LabelPAY1.Text = ""
                Me.LabelPAY1.Tag = ""
            End If
        End If
    End Sub
#End Region

    Private Sub cmdOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOD.Click
        Dim myA01 As String = ""
        Dim myform As New frmPurchaseToPO
        ' A True result is followed by reading the keys the picker placed in myA01.
        If myform.gHelp(myA01) Then
            If myA01.Trim <> "" Then
                ' Strips N prefixes and quotes, then splits on commas. For example, N'P1',N'P2'
                ' becomes P1 and P2, and a08(0) is P1, while the full myA01 list is still passed
                ' as well.
                Dim a08 = myA01.Replace("N", "").Replace("'", "").Split(","c)
                ' Cleared first because Fill appends rows to an existing table.
                mydt1.Clear()
                mycnStr = fun_FormSQL_formLoad(Me, a08(0), "A", False, myA01, "", False, "")
                With Fun_Days.AdoConn1
                    .objCmd.CommandText = mycnStr
                    .objAdapt.SelectCommand = .objCmd
                    .objAdapt.Fill(mydt1)
                End With
                myRS.DataSource = mydt1
                ' Positions on the last loaded row before subShowData redraws the form.
                Me.myRS.MoveLast()
                myRS.ResetBindings(False)
                subShowData(True, False)
            End If
        End If
    End Sub

#Region " shouldDate "
    Private Sub txtC21_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC21.DoubleClick
        If TxtC21.ReadOnly = False Then TxtC21.Text = ShowHelp.SelectDate(TxtC21.Text, "", True, False, False)
    End Sub

    Private Sub TxtC01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged

    End Sub

    Private Sub sub_計算預計到貨日()
        ' Only when myDataFlag is 1 and PuC262 is "A". C21 becomes C01 plus PuC296 days, so a
        ' PuC296 of 7 gives a date seven days after C01. A non-date C01 leaves C21 unchanged.
        If Me.myDataFlag = 1 AndAlso PuC262 = "A" Then
            If Not IsDate(Me.TxtC01.Text) Then Exit Sub
            TxtC21.Text = DateAdd(DateInterval.Day, CInt(PuC296), Convert.ToDateTime(TxtC01.Text)).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
        End If
    End Sub

    Private Sub lblC21_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblC21.LinkClicked
        ' Not available while myDataFlag is 1 or 2, or before the order has an A01.
        If myDataFlag = 1 Or myDataFlag = 2 Then Exit Sub
        If TxtA01.Text.Trim = "" Then Exit Sub


        Dim sb As New StringBuilder
        sb.Clear()
        sb.AppendLine("select C06 from TBB022")
        sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(TxtA01.Text, False)))

        Dim C06 As String = Fun_App10.Trim(AdoConn1.GetData(AdoConn1, sb.ToString, False))
        ' "Y" in C06 blocks the change.
        If C06 = "Y" Then
            '已結案
            Fun_Days.MsgBox_fw("採購單已結案,無法變更" & Fun_Days.vbCrLf2 & "欲修改請先取消,採購單結案", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If


        ' The chosen date is saved to TBB022 at once rather than with the form's save. A failed
        ' update clears the box and raises error 1 with a message.
        TxtC21.Text = ShowHelp.SelectDate(TxtC21.Text, "", False, False, False)
        sb.Clear()
        sb.AppendLine("Update TBB022 set")
        sb.AppendLine(String.Format("C21={0}", Fun_Days.SqlInsert(TxtC21.Text, False)))
        sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(TxtA01.Text, False)))
        If Not Fun_Days.Exec_Sql(AdoConn1, sb.ToString, 0, True, "") Then
            TxtC21.Text = ""
            Err.Description = fw("更新預計出貨日失敗")
            Err.Raise(1)
        End If
    End Sub

#End Region


#Region "gridfontMax"
    Private Sub sub_gridfontMax()
        Try
            Dim myfont As String = "Arial"
            For i As Integer = 0 To DataGridView1.RowCount - 1
                ' Appending "" turns a Nothing cell into an empty string before DEC_X. If column 9
                ' holds 10 and column 12 holds 8, column 12 is set to 12pt bold Arial. Any
                ' exception ends the loop for the remaining rows.
                If Fun_App.DEC_X(DataGridView1.Rows(i).Cells(9).Value & "") > Fun_App.DEC_X(DataGridView1.Rows(i).Cells(Me.ColC06).Value & "") Then
                    DataGridView1.Rows(i).Cells(Me.ColC06).Style.Font = New Font(myfont, 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                End If
            Next i
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorkerBKCk_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        ' Runs the font pass from the worker's DoWork event.
        sub_gridfontMax()
    End Sub
#End Region

    Private Sub Linksummons_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        Dim myForm As New frmSummons
        ' Passes the link's Tag as the key, then closes and disposes the form once gHelp returns.
        myForm.gHelp(CStr(Linksummons.Tag), "", "")
        myForm.Close()
        myForm.Dispose()
    End Sub


    Private Sub Link_請款單_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        Dim myForm As New frmPayment
        ' Opens payment requests for this purchase A01 and C09, then reloads the form so changes
        ' made there appear.
        myForm.gHelp_備註來源(AdoConn1.pu_GAflagType_採購, Me.TxtA01.Text, Me.ComboC09.SelectedValue & "", False, "", False)
        myForm.Close()
        myForm.Dispose()
        Me.subShowData(True, False)
    End Sub


    Private Sub ShowHeadOrder()
        Dim strSQL As String
        Dim rsT As New DataTable
        Try
            strSQL = "select C05 from TBB022 where A01='" & Replace(TxtA01.Text, "'", "''") & "' and C05 like '%【訂單轉採購】%'"
            ' LinkLabel1 shows only when C05 contains the 【訂單轉採購】 marker. If Fun_GetData returns
            ' False, visibility stays as it was.
            If Fun_GetData(AdoConn1, strSQL, rsT, False) Then
                If rsT.Rows.Count > 0 Then
                    LinkLabel1.Visible = True
                Else
                    LinkLabel1.Visible = False
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
