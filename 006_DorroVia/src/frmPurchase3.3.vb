' Handlers for a purchase form that save up to three pictures per document, toggle a computed
' amount between two total fields, and open payment, summons and document-picker dialogs. Most
' handlers key off TxtA01 as the document number. After a dialog closes, the form reloads from the
' database or through subShowData so the screen reflects what the dialog changed. Edits go either
' into the bound row myRS.Current or straight to table TBB022 via AdoConn1. Several handlers
' return early while myDataFlag is 1 or 2, or when TxtA01 is blank.
Partial Public Class frmPurchase3
    Inherits System.Windows.Forms.Form


    Private Sub SavePicBox()
        ' Runs only when PuC772 is "A". Each picture is named purchase plus the trimmed TxtA01
        ' plus -1, -2 or -3. The first exception skips the remaining saves and ClearPicbox and is
        ' passed to ShowMsg.
        If PuC772 = "A" Then
            Try
                Call SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-1", "purchase" & TxtA01.Text.Trim & "-1")
                Call SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-2", "purchase" & TxtA01.Text.Trim & "-2")
                Call SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\purchase" & TxtA01.Text.Trim & "-3", "purchase" & TxtA01.Text.Trim & "-3")
                Call ClearPicbox()
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If

    End Sub

    Private Sub LKC05_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC05.LinkClicked
        Dim strMyFullName2 As String
        Dim objMessage As frmMessage1

        ' Skipped while myDataFlag is 1 or 2, and for a document without a number.
        If myDataFlag = 1 Or myDataFlag = 2 Then Return
        If TxtA01.Text.Trim = "" Then Return

        ' The three fields are joined with "|" so gHelp gets one value, which is split back by
        ' position after it returns True.
        strMyFullName2 = TxtC05.Text & "|" & TxtC30.Text & "|" & TxtC31.Text
        objMessage = New frmMessage1
        objMessage.Owner = Me
        If objMessage.gHelp(TxtA01.Text, strMyFullName2, "1") Then
            TxtC05.Text = strMyFullName2.Split("|")(0)
            TxtC30.Text = strMyFullName2.Split("|")(1)
            TxtC31.Text = strMyFullName2.Split("|")(2)
            ' Writes into the bound row so the new values follow the record, then refreshes the
            ' last-editor label for this document.
            myRS.Current("C05") = TxtC05.Text
            myRS.Current("C30") = TxtC30.Text
            myRS.Current("C31") = TxtC31.Text
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "6", TxtA01.Text.Trim, "")
        End If
    End Sub


    Private Sub LKC14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC14.LinkClicked

        Dim aValue As Double

        aValue = CDBL_X(TxtC14.Text)
        If aValue <> "0" Then
            TxtC07.Text = FormatRound(Convert.ToDouble(TxtC07.Text) - Convert.ToDouble(TxtC14.Text), False, False)
            TxtC14.Text = "0"
        Else
            '計算訂金(%)
            TxtC14.Text = FormatRound(RoundS(Convert.ToDouble(TxtC07.Text) * PuC725, intRound), False, False)
            TxtC07.Text = FormatRound(Convert.ToDouble(TxtC07.Text) + Convert.ToDouble(TxtC14.Text), False, False)
        End If
    End Sub

    Private Sub LabelPAY1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked

        Dim strSQL As String
        Dim dt1 As New DataTable

        strSQL = ""

        ' Tag contains 未 and 尚餘: the user picks between frmAPToReverseAll (Yes) and frmAPToReverse
        ' (No). Tag contains 未 only: frmAPToReverseAll. Tag contains neither: frmAPToReverse.
        If InStr_fw(LabelPAY1.Tag, "未") <> 0 Then
            If InStr_fw(LabelPAY1.Tag, "尚餘") <> 0 Then
                If MsgBox_fw(fw("是否要進行付款作業?") & vbCrLf2 & fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    Dim myFrmAPToReverseAll As New frmAPToReverseAll
                    myFrmAPToReverseAll.Owner = Me
                    myFrmAPToReverseAll.ShowDialog()
                Else
                    Dim myFrmAPToReverse As New frmAPToReverse
                    myFrmAPToReverse.Owner = Me
                    myFrmAPToReverse.ShowDialog()
                End If
            Else
                Dim myFrmAPToReverseAll As New frmAPToReverseAll
                myFrmAPToReverseAll.Owner = Me
                myFrmAPToReverseAll.ShowDialog()
            End If
        Else
            Dim myFrmAPToReverse As New frmAPToReverse
            myFrmAPToReverse.Owner = Me
            myFrmAPToReverse.ShowDialog()
        End If
        '控制顯示
        If TxtA01.Text.Trim <> "" Then
            ' Re-reads C25 and C29 for this A01/A02 after the dialog, because payments made there
            ' change what the label shows. Single quotes in A02 are doubled.
            strSQL = " select C25,C29 from TBB022 where A01=" & SqlInsert(TxtA01.Text, False) & ""
            strSQL &= " and A02='" & CStr(ComboA02.SelectedValue & "").Replace("'", "''") & "'"

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count <> 0 Then
                Call show_should(dt1.Rows(0).Item("C25").ToString.Trim, dt1.Rows(0).Item("C29").ToString.Trim)
            Else
                ' Clears the label and its Tag when the document is not found, so the next click
                ' takes the frmAPToReverse branch.
                LabelPAY1.Text = ""
                LabelPAY1.Tag = ""
            End If
        End If
    End Sub

    Private Sub cmdOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOD.Click
        Dim tmpValue As String
        Dim aryValue() As String

        tmpValue = ""
        If frmPurchaseToPO.gHelp(tmpValue) Then
            If tmpValue.Trim = "" Then Return
            ' Strips N prefixes and quotes before splitting on commas. N'A1',N'A2' gives
            ' aryValue(0) = A1. The full tmpValue is still passed to the query builder.
            aryValue = tmpValue.Replace("N", "").Replace("'", "").Split(",")
            Call mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, aryValue(0), "A", False, tmpValue, "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            myRS.DataSource = mydt1
            ' Moves to the last loaded row before rebinding and showing it.
            myRS.MoveLast()

            myRS.ResetBindings(False)
            subShowData(True, False)
        End If
    End Sub

    Private Sub sub_計算預計到貨日()
        ' Applies only when myDataFlag = 1, PuC262 = "A" and C01 parses as a date. C21 becomes C01
        ' plus CInt(PuC296) days; with PuC296 = 7 that is seven days later. The invariant culture
        ' keeps the yyyy/MM/dd separators as "/".
        If myDataFlag = 1 Then
            If PuC262 = "A" Then
                If IsDate(TxtC01.Text) Then
                    TxtC21.Text = DateAdd(DateInterval.Day, CInt(PuC296), Convert.ToDateTime(TxtC01.Text)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                End If
            End If
        End If
    End Sub
    Private Sub txtC21_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC21.DoubleClick
        ' The picker opens only while the field is editable.
        If Not TxtC21.ReadOnly Then
            TxtC21.Text = SelectDate(TxtC21.Text, "", True, False, False)
        End If
    End Sub

    Private Sub TxtC01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
    End Sub
    Private Sub lblC21_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblC21.LinkClicked
        '1)可修改預計到貨日(如果採購單已結案，回傳訊息:採購單已結案,無法變更，欲修改請先取消,採購單結案)
        '2)更新修改後的預計到貨日

        Dim strSQL As New System.Text.StringBuilder
        Dim tmpStatus As String

        ' Skipped while myDataFlag is 1 or 2, and for a document without a number.
        If myDataFlag = 1 Or myDataFlag = 2 Then Return
        If TxtA01.Text.Trim = "" Then Return

        '1)
        strSQL.Clear()
        strSQL.AppendLine("select C06 from TBB022")
        strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
        tmpStatus = Trim(AdoConn1.GetData(AdoConn1, strSQL.ToString, False))
        ' C06 = "Y" blocks the change and shows the closed-order message.
        If tmpStatus = "Y" Then
            Call MsgBox_fw("採購單已結案,無法變更" & vbCrLf2 & "欲修改請先取消,採購單結案", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        TxtC21.Text = SelectDate(TxtC21.Text, "", False, False, False)

        ' The new C21 goes straight to TBB022 by A01 rather than through myRS. If the update
        ' fails, the field is cleared and error 1 is raised with the message text.
        strSQL.Clear()
        strSQL.AppendLine("Update TBB022 set")
        strSQL.AppendLine(String.Format("C21={0}", SqlInsert(TxtC21.Text, False)))
        strSQL.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
        If Not Exec_Sql(AdoConn1, strSQL.ToString, 0, True, "") Then
            TxtC21.Text = ""
            Err.Description = fw("更新預計出貨日失敗")
            Err.Raise(1)
        End If
    End Sub

    Private Sub sub_gridfontMax()
        Try
            Dim myRowPoint1 As Integer
            Dim myFontName As String
            Dim myFortSize As Single
            Dim myFortStyle As System.Drawing.FontStyle

            myRowPoint1 = 0
            myFontName = "Arial"
            myFortSize = 12
            myFortStyle = System.Drawing.FontStyle.Bold

            ' A row's C06 cell is set to bold 12-point Arial when column 9 holds a larger value
            ' than ColC06, for example 12 against 10. Errors are swallowed, so the loop stops
            ' without notice.
            For i = 0 To DataGridView1.RowCount - 1
                If DEC_X(DataGridView1.Rows(i).Cells(9).Value & "") > DEC_X(DataGridView1.Rows(i).Cells(ColC06).Value & "") Then
                    DataGridView1.Rows(i).Cells(ColC06).Style.Font = New System.Drawing.Font(myFontName, myFortSize, myFortStyle, System.Drawing.GraphicsUnit.Point, 0)
                End If
            Next


        Catch ex As Exception
        End Try
    End Sub
    Private Sub BackgroundWorkerBKCk_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        ' Runs the highlight pass when BackgroundWorkerBKCk starts.
        Call sub_gridfontMax()
    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        Dim frmSummons1 As New frmSummons
        ' The summons dialog is keyed by the link's Tag, and the form is closed and disposed once
        ' gHelp returns.
        Call frmSummons1.gHelp(Linksummons.Tag, "", "")
        frmSummons1.Close()
        frmSummons1.Dispose()
    End Sub

    Private Sub Link_請款單_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        Dim myFrm As New frmPayment
        ' Opens the payment form for this purchase number with the purchase flag type and the
        ' ComboC09 value. The display is refreshed afterwards so the screen picks up any change.
        Call myFrm.gHelp_備註來源(AdoConn1.pu_GAflagType_採購, TxtA01.Text, ComboC09.SelectedValue & "", False, "", False)
        Call myFrm.Close()
        Call myFrm.Dispose()

        Call subShowData(True, False)
    End Sub

End Class
