' Maintains employee records in TBA007 from this form: it deletes them, marks them as departed or
' reinstated, switches the list between current and departed staff, opens helper dialogs and
' exports the grid to Excel. Each action that changes data runs SQL on AdoConn1.objCmd and then
' follows the same sequence. It clears the shared table mydt, refills it through
' AdoConn1.objAdapt, rebinds myRS and calls subShowData to redraw. A non-empty C22 marks an
' employee as departed, both in the updates and in the Cquest filter. The export depends on the
' column index fields matching the grid's column order.
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared result table that every refresh clears and refills in place, so myRS and the grid
    ''' stay bound to the same object.
    ''' </summary>
    Dim mydt As New DataTable


    ''' <summary>
    ''' Keyboard navigation in the grid runs only while this is 0.
    ''' </summary>
    Private myDataFlag As Short

    Private mycnStr As String

    ''' <summary>
    ''' Passed to Power_show when F8 is handled.
    ''' </summary>
    Public myFromID As String

    ''' <summary>
    ''' Grid column indexes that stay hidden in normal use and are shown only while exporting to
    ''' Excel; they must match the grid's actual column order.
    ''' </summary>
    Private ColC32 As Short = 11
    Private ColEC01 As Short = 12

    Private ColBC01 As Short = 13
    Private ColCC01 As Short = 14
    Private ColDC01 As Short = 15

    Private ColC13 As Short = 16
    Private ColC14 As Short = 17
    Private ColC16 As Short = 18
    Private ColC17 As Short = 19
    Private ColC12 As Short = 20
    Private ColC33 As Short = 21

    Private ColC23 As Short = 22
    ''' <summary>
    ''' Index 23 is not in this set, so that column keeps its current visibility during export.
    ''' </summary>
    Private ColC07 As Short = 24
    Private ColC10 As Short = 25
    Private ColC28 As Short = 26

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim strMsg, s As String
        Dim axMsg As String = ""
        Dim Dx As String
        Dim p As Integer
        Try
            If myRS.Count > 0 Then
                strMsg = ChackDataDelete()
                ' A non-empty message from ChackDataDelete means the row is not deleted; the user
                ' is offered to mark the employee as departed instead.
                If strMsg.Trim() <> "" Then
                    axMsg = MsgBox_fw(strMsg.Trim() & fw("，請問是否設為 離職 !!"), vbOKCancel, PuMsgHand)
                    p = myRS.Position

                    If axMsg = MsgBoxResult.Ok Then
                        '離職
                        axMsg = Cdays()

                        ' The value from Cdays() is passed through chackOutDay and then stored as
                        ' the departure value in C22.
                        axMsg = chackOutDay(AdoConn1, axMsg)

                        ' Clears C24, stamps C19 with the value from Cdays() and C21 with the
                        ' current user, doubling single quotes in the user name so the SQL string
                        ' stays intact.
                        s = " Update TBA007 set C24='',C22='" & axMsg & "',C19='" & _
                            Cdays() & "',C21='" & Replace(strUserName, "'", "''") & "'"
                        s = s & " where A01=" & SqlInsert(TxtA01.Text, False)
                        AdoConn1.objCmd.CommandText = s
                        AdoConn1.objCmd.ExecuteNonQuery()

                        ' Refills the shared table with the clause from SetWhereStr and rebinds,
                        ' so the grid shows the updated row.
                        mydt.Clear()
                        mycnStr = " select a.* from TBA007 a " & SetWhereStr()

                        AdoConn1.objCmd.CommandText = mycnStr
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(mydt)
                        myRS.DataSource = mydt
                        myRS.ResetBindings(False)
                        subShowData(True)
                    End If
                Else
                    Dx = MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current("A01"), vbOKCancel, PuMsgHand) : If Dx <> vbOK Then Exit Sub
                    Try

                        ' The delete, the optional log entry and Pub_Free_Sellp run in one
                        ' transaction and are committed together or rolled back together.
                        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                        s = " Delete From TBA007 Where A01=" & SqlInsert(myRS.Current("A01"), False)
                        AdoConn1.objCmd.CommandText = s
                        AdoConn1.objCmd.ExecuteNonQuery()


                        ' A log entry is written only when PuC41 is "Y"; it records "D|" and the
                        ' employee's C02 text.
                        If PuC41 = "Y" Then 'LogRecord
                            Call funLog("G", "", 0, 0, "D|" & TxtC02.Text.Trim(), "", "", "", "", Nothing, "")
                        End If

                        Call Pub_Free_Sellp(AdoConn1)

                        AdoConn1.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        ' After the rollback, Err.Raise sends control to the outer Catch, which
                        ' reports through ShowMsg and skips the refresh below.
                        AdoConn1.objCmd.Transaction.Rollback()
                        Err.Description = Err.Description
                        Err.Raise(1)
                    End Try


                    mydt.Clear()
                    mycnStr = " select a.* from TBA007 a " & SetWhereStr()

                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt)
                    myRS.DataSource = mydt
                    myRS.ResetBindings(False)
                    Try
                        ' If the position or the grid row at p cannot be used, the Catch falls
                        ' back to row 0; a failure there is swallowed, for example when no rows
                        ' remain.
                        myRS.Position = p
                        subShowData(True)
                        ' Position -1 means the list is empty, so there is no row to select.
                        If myRS.Position = -1 Then Exit Sub

                        DataGridView1.Rows(p).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(p).Cells(0)
                    Catch ex As Exception
                        Try
                            myRS.Position = 0
                            subShowData(True)
                            DataGridView1.Rows(0).Selected = True
                            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                        Catch ex4 As Exception

                        End Try
                    End Try
                End If
            End If
            Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub CSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSelect.Click

    End Sub
    Private Sub TxtC03_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC03.DoubleClick
        ' The date picker is offered only when the box is editable; its result replaces the text.
        If TxtC03.ReadOnly = False Then
            TxtC03.Text = SelectDate(TxtC03.Text, "USER", False, False, False)
        End If
    End Sub
    Private Sub TxtC23_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC23.DoubleClick
        If TxtC23.ReadOnly = False Then
            TxtC23.Text = SelectDate(TxtC23.Text, "", False, False, False)
        End If
    End Sub

    '離職
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mMsg As String
        Dim mCSQL As String
        If myRS.Count <= 0 Then Exit Sub
        Try

            ' The date picker opens with the value from Cdays() as its default, and chackOutDay
            ' then adjusts the chosen value before it is written to C22.
            mMsg = SelectDate(Cdays(), "", False, False, False)
            mMsg = chackOutDay(AdoConn1, mMsg)

            If MsgBox_fw(fw("離職!!「") & Trim(TxtA01.Text) & "」「" & Trim(TxtC02.Text) & "」" & strNewLine & fw("，是否!!"), vbYesNo, PuMsgHand) = vbYes Then
                ' Unlike the departure path in cmdDelete_Click, this update also clears C33.
                mCSQL = " Update TBA007 set C24='',C33='',C22='" & mMsg & "', C19='" & Cdays() & "',C21='" & Replace(strUserName, "'", "''") & "' where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = mCSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                mydt.Clear()
                mycnStr = " select a.* from TBA007 a " & SetWhereStr()
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
                ' Finds the same employee by A01 in the refreshed list so the form stays on that
                ' record.
                myRS.Position = myRS.Find("A01", TxtA01.Text)
                subShowData(True)

                MsgBox_fw("OK!!", vbOKOnly, "")
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


    '復職
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim mCSQL As String
        If myRS.Count <= 0 Then Exit Sub
        Try

            If MsgBox_fw(fw("復職!!「") & Trim(TxtA01.Text) & "」「" & Trim(TxtC02.Text) & "」" & strNewLine & fw("，是否!!"), vbYesNo, PuMsgHand) = vbYes Then
                ' Reinstatement clears C22 and C24, so the row again passes the where a.C22=''
                ' filter used for current staff.
                mCSQL = " Update TBA007 set C24='',C22='', C19='" & Cdays() & "', C21='" & Replace(strUserName, "'", "''") & "' Where A01='" & Replace(TxtA01.Text, "'", "''") & "'"

                AdoConn1.objCmd.CommandText = mCSQL
                AdoConn1.objCmd.ExecuteNonQuery()

                mydt.Clear()
                mycnStr = " select a.* from TBA007 a " & SetWhereStr()
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
                myRS.Position = myRS.Find("A01", TxtA01.Text)
                subShowData(True)

                MsgBox_fw("OK!!", vbOKOnly, "")
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the list between departed staff (C22 not empty) and current staff (C22 empty); the
    ''' button text and Tag then switch to offer the opposite view on the next click.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        mydt.Clear()
        mycnStr = "Select a.* from TBA007 a "
        '離職
        If Cquest.Tag = "1" Then
            mycnStr = mycnStr & " where a.C22<>'' "

            Cquest.Text = fw("在職")
            Cquest.Tag = "0"
        Else
            mycnStr = mycnStr & " where a.C22='' "

            Cquest.Text = fw("離職")
            Cquest.Tag = "1"
        End If

        AdoConn1.objCmd.CommandText = mycnStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
        ' The Excel link is shown only when the chosen view has rows to export.
        If mydt.Rows.Count <= 0 Then
            linkToExcel.Visible = False
        Else
            linkToExcel.Visible = True
        End If
        subShowData(True)
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    '員工自訂
    Private Sub LinkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdd.LinkClicked
        Dim myPhraseAll As New frmPhraseAll
        With myPhraseAll
            .Owner = Me
            ' lblAcc "0" selects the list edited in the dialog; afterwards ComboC01 is reloaded
            ' from TBA009 so new entries appear.
            .lblAcc.Text = "0"
            .ShowDialog()
        End With
        ComboLists(ComboC01, "select A01 as cNo,C01 as cText from TBA009 order by 1", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        subShowData(False)
    End Sub
    '員工職稱自訂
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim myPhraseAll As New frmPhraseAll
        With myPhraseAll
            .Owner = Me
            ' Same as LinkAdd_LinkClicked, but with lblAcc "10", and ComboC31 is reloaded from
            ' TBA007DEP.
            .lblAcc.Text = "10"
            .ShowDialog()
        End With
        ComboLists(ComboC31, "select A01 as cNo,C01 as cText from TBA007DEP order by 1", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        subShowData(False)
    End Sub
    '讀卡機
    Private Sub LOAD_CARD(ByRef txtbox As TextBox)
        Dim strMsg As String

        If txtbox.Enabled = False Then Exit Sub
        If PuC764 = "A" Then
            strMsg = ""
            strMsg = fw("請掃描卡片")
            LabelMSG.Text = strMsg : LabelMSG.Visible = True : LabelMSG.Refresh()
            TimerMSG.Interval = 5000 : TimerMSG.Enabled = True
            key_en()
            txtbox.Focus()
        End If
    End Sub
    Private Sub lKC705C1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lKC705C1.LinkClicked
        LOAD_CARD(TxtC33)
    End Sub
    Private Sub TimerMSG_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        ' Disables itself first, so the prompt is hidden once per LOAD_CARD call.
        TimerMSG.Enabled = False
        LabelMSG.Visible = False : LabelMSG.Refresh()
    End Sub
    '員工庫位設定
    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        ' An employee code must exist before frmWarehouseEmp2 is opened.
        If TxtA01.Text = "" Then
            MsgBox_fw("請先新增員工", vbOKOnly, "")
            Exit Sub
        End If
        Dim f As New frmWarehouseEmp2
        f.Owner = Me
        f.ShowDialog()
    End Sub
    Private Sub LinkLabelEMPid_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEMPid.LinkClicked
        ' Changing the employee code requires the same rights as deleting, judged by whether
        ' cmdDelete is enabled.
        If cmdDelete.Enabled Then
            Dim f As New frmItemCh
            f.Owner = Me
            f.ShowDialog()
        Else
            MsgBox_fw(fw("權限不足，無法修改員工代碼") & vbCrLf2 & fw("修改員工代碼，必需要擁有員工的【刪除】權限"), vbOKOnly, "")
        End If

    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp

        If Me.myDataFlag = 0 Then
            ' Left/Up and Right/Down map to previous and next, and Home/End map to first and last,
            ' by calling the navigation button handlers directly.
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Up
                    cmdPrevious_Click(Me.cmdPrevious, System.EventArgs.Empty)
                Case System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Down
                    Me.cmdNext_Click(Me.cmdNext, System.EventArgs.Empty)
                Case System.Windows.Forms.Keys.Home
                    Me.cmdFirst_Click(Me.cmdFirst, System.EventArgs.Empty)
                Case System.Windows.Forms.Keys.End
                    Me.cmdLast_Click(Me.cmdLast, System.EventArgs.Empty)
            End Select
        End If
    End Sub

    Private Sub frmEmployee_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F8 calls Power_show with this form and myFromID.
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, True, Me.myFromID)
        End If
    End Sub

    '執行轉至EXCEL
    Private Sub linkToExcel_LinkClicked(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkToExcel.LinkClicked
        Dim mName As String = ""
        Try
            If mydt.Rows.Count > 0 Then
                ' The grid is hidden while the hidden columns are shown, so the temporary change
                ' is not drawn; DoEvents lets the hide take effect first.
                DataGridView1.Visible = False
                Application.DoEvents()

                DataGridView1.Columns(ColC32).Visible = True
                DataGridView1.Columns(ColEC01).Visible = True

                DataGridView1.Columns(ColBC01).Visible = True
                DataGridView1.Columns(ColCC01).Visible = True
                DataGridView1.Columns(ColDC01).Visible = True


                DataGridView1.Columns(ColC13).Visible = True
                DataGridView1.Columns(ColC14).Visible = True
                DataGridView1.Columns(ColC16).Visible = True
                DataGridView1.Columns(ColC17).Visible = True
                DataGridView1.Columns(ColC12).Visible = True
                DataGridView1.Columns(ColC33).Visible = True

                DataGridView1.Columns(ColC23).Visible = True
                DataGridView1.Columns(ColC07).Visible = True
                DataGridView1.Columns(ColC10).Visible = True
                DataGridView1.Columns(ColC28).Visible = True

                ' The export includes these columns because they are visible at this point.
                SubGridToExlcel2(mName, DataGridView1, False, 0, False)
            End If
        Catch ex As Exception

        Finally
            ' The Finally block hides the columns again and shows the grid, even when the export
            ' throws; that exception is swallowed.
            DataGridView1.Columns(ColC32).Visible = False
            DataGridView1.Columns(ColEC01).Visible = False

            DataGridView1.Columns(ColBC01).Visible = False
            DataGridView1.Columns(ColCC01).Visible = False
            DataGridView1.Columns(ColDC01).Visible = False


            DataGridView1.Columns(ColC13).Visible = False
            DataGridView1.Columns(ColC14).Visible = False
            DataGridView1.Columns(ColC16).Visible = False
            DataGridView1.Columns(ColC17).Visible = False
            DataGridView1.Columns(ColC12).Visible = False
            DataGridView1.Columns(ColC33).Visible = False

            DataGridView1.Columns(ColC23).Visible = False
            DataGridView1.Columns(ColC07).Visible = False
            DataGridView1.Columns(ColC10).Visible = False
            DataGridView1.Columns(ColC28).Visible = False

            DataGridView1.Visible = True

            Application.DoEvents()
        End Try
    End Sub

End Class
