' A Windows Forms partial class that batch-writes per-identity price values into TBA011Pr, edits
' an item's two prices in TBA011, and handles the form's tabs, panels and helper dialogs. Button4
' starts batch mode: it resets the counter labels, sets Labeltag, switches to TabPage1 and
' highlights every DataGridViewX row with LockColor. Editing a DataGridView0 cell sets column 0 of
' the matching mydt3 row to 1. sub_cus then filters mydt3 on CK=1 and upserts each checked row
' inside one transaction. For A03 'B' rows it also upserts the cA01 item and, when asked, every
' highlighted mydt4 item.
Imports System.Data.Odbc 'MSDN [OleDb, Odbc, SqlClient] Namespace: http://msdn.microsoft.com/en-us/library/1k1s1tht.aspx
Imports DorroVia.Fun_Days
Partial Public Class frmItemWHALL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only A03 'B' rows use cA01 and all. temp_str is appended to each log entry. Grid rows are
    ''' matched to mydt4 rows by position, so both must list items in the same order.
    ''' </summary>
    Private Sub sub_cus(Optional ByVal cA01 As String = "", Optional ByVal all As Boolean = False, Optional ByRef xii As Integer = -1, Optional ByVal temp_str As String = "")
        'xii -1持續顯示  0僅執行一次

        Dim V_Die As String = ""
        Dim tsql As String = ""
        Dim mydt8 As New DataTable
        ' ToTable copies the checked rows into mydt8, so the loop below works on a fixed snapshot
        ' even though the filter is later cleared.
        mydt3.DefaultView.RowFilter = "CK=1"
        mydt8 = mydt3.DefaultView.ToTable()
        ' Exiting here, before BeginTransaction, means an empty selection never leaves a
        ' transaction open on the shared command.
        If mydt8.Rows.Count = 0 Then
            mydt3.DefaultView.RowFilter = ""
            MsgBox_fw("沒有選取任何資料。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' One transaction covers every row, so a failure on any row rolls back all rows written
        ' before it.
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            For ii1 As Integer = 0 To mydt8.Rows.Count - 1
                BP2P(1)
                ' ChackNumeric returns an empty string when the value passes. A message is raised
                ' as an error, which jumps to the Catch and rolls back the whole batch.
                V_Die = ChackFun.ChackNumeric(mydt8.Rows(ii1)("值").ToString.Trim, "折數/特價", 12, False)
                If V_Die.Trim <> "" Then
                    Err.Description = V_Die
                    Err.Raise(1)
                End If


                '-------------------------------------------------------------
                '參考畫面        frmItemWHALL   A03='B'
                'VIP           frmMbWHALL     A03='B'
                '庫別類別       frmItemWHSale  A03='F'
                'A01 資料群組--               A01     A02     A03     C01     C02     C03
                tsql = " Update TBA011Pr set C01=" & SqlInsert(mydt8.Rows(ii1)("值").ToString.Trim, True)
                ' Doubling single quotes keeps a value such as O'Neil inside its SQL string
                ' literal instead of ending it.
                tsql = tsql & " ,C03='" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "'"
                tsql = tsql & " where A01='" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "'"
                tsql = tsql & " and A02='" & mydt8.Rows(ii1)("代碼").ToString.Trim.Replace("'", "''") & "'"
                tsql = tsql & " and A03='" & mydt8.Rows(ii1)("A03").ToString.Trim.Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = tsql
                ' ExecuteNonQuery returns the number of affected rows, so 0 means no record exists
                ' yet for this key.
                If AdoConn1.objCmd.ExecuteNonQuery = 0 Then
                    tsql = " insert into TBA011Pr(A01,A02,A03,C01,C02,C03) Values ("
                    tsql = tsql & "'" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "',"
                    tsql = tsql & "'" & mydt8.Rows(ii1)("代碼").ToString.Trim.Replace("'", "''") & "',"
                    tsql = tsql & "'" & mydt8.Rows(ii1)("A03").ToString.Trim.Replace("'", "''") & "',"
                    tsql = tsql & "'" & mydt8.Rows(ii1)("值").ToString.Trim.Replace("'", "''") & "',"
                    tsql = tsql & "'" & "" & "',"
                    tsql = tsql & "'" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "')"
                    AdoConn1.objCmd.CommandText = tsql
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If


                ' Only 'B' rows spread the value further, to the cA01 item and, with all, to
                ' highlighted items. Other A03 rows write just their own key.
                If mydt8.Rows(ii1)("A03").ToString.Trim = "B" Then
                    ' An empty cA01 skips this extra upsert. The A03 value is fixed to 'B'
                    ' regardless of the row.
                    If cA01 <> "" Then
                        tsql = " Update TBA011Pr set C01=" & SqlInsert(mydt8.Rows(ii1)("值").ToString.Trim, True)
                        tsql = tsql & " ,C03='" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "'"
                        tsql = tsql & " where A01='" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "'"
                        tsql = tsql & " and A02='" & cA01.Replace("'", "''") & "'"
                        tsql = tsql & " and A03='B'"
                        AdoConn1.objCmd.CommandText = tsql
                        If AdoConn1.objCmd.ExecuteNonQuery = 0 Then
                            tsql = " insert into TBA011Pr(A01,A02,A03,C01,C02,C03) Values ("
                            tsql = tsql & "'" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "',"
                            tsql = tsql & "'" & cA01.Replace("'", "''") & "',"

                            tsql = tsql & "'" & "B" & "',"

                            tsql = tsql & "'" & mydt8.Rows(ii1)("值").ToString.Trim.Replace("'", "''") & "',"

                            tsql = tsql & "'" & "" & "',"

                            tsql = tsql & "'" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "')"
                            AdoConn1.objCmd.CommandText = tsql
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If

                    ' Example: two checked 'B' rows with grid rows 0 and 2 highlighted give two
                    ' extra upserts per checked row, four in total, each keyed by that mydt4 row's
                    ' item code.
                    If all = True Then
                        For ii2 As Integer = 0 To mydt4.Rows.Count - 1
                            ' Indexing DataGridViewX by the mydt4 position needs the grid to have
                            ' at least mydt4.Rows.Count rows. Otherwise the exception reaches the
                            ' Catch and the batch rolls back.
                            If Me.DataGridViewX.Item(0, ii2).Style.BackColor = LockColor Then
                                tsql = " Update TBA011Pr set C01=" & SqlInsert(mydt8.Rows(ii1)("值").ToString.Trim, True)
                                tsql = tsql & " ,C03='" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "'"
                                tsql = tsql & " where A01='" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "'"
                                tsql = tsql & " and A02 ='" & mydt4.Rows(ii2)("商品代碼").ToString.Trim.Replace("'", "''") & "'"

                                tsql = tsql & " and A03='B'"

                                AdoConn1.objCmd.CommandText = tsql
                                If AdoConn1.objCmd.ExecuteNonQuery = 0 Then
                                    tsql = " insert into TBA011Pr(A01,A02,A03,C01,C02,C03) Values ("
                                    tsql = tsql & "'" & mydt8.Rows(ii1)("身份代碼").ToString.Trim.Replace("'", "''") & "',"
                                    tsql = tsql & "'" & mydt4.Rows(ii2)("商品代碼").ToString.Trim.Replace("'", "''") & "',"

                                    tsql = tsql & "'" & "B" & "',"

                                    tsql = tsql & "'" & mydt8.Rows(ii1)("值").ToString.Trim.Replace("'", "''") & "',"

                                    tsql = tsql & "'" & "" & "',"

                                    tsql = tsql & "'" & mydt8.Rows(ii1)("折扣類型").ToString.Trim.Replace("'", "''") & "')"
                                    AdoConn1.objCmd.CommandText = tsql
                                    AdoConn1.objCmd.ExecuteNonQuery()
                                End If
                            End If
                        Next
                    End If
                End If

            Next


            ' One log entry per highlighted item is written after all updates. It runs before
            ' Commit, so an exception here also rolls back the price changes.
            For ii2 As Integer = 0 To mydt4.Rows.Count - 1
                If Me.DataGridViewX.Item(0, ii2).Style.BackColor = LockColor Then
                    funLog("H", "", 0, 0, "E|" & fw("顧客身份價 ") & mydt4.Rows(ii2)("商品名稱").ToString.Trim & temp_str, "", "", "", "", Nothing, "")
                End If
            Next
            ' Commit is reached only after every row and every log call succeeded.
            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As Exception
            ' The transaction is rolled back first, then the error is shown; execution continues
            ' to the view reset below.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
        End Try

        ' With xii -1 the view is reset and the grid reloaded. Otherwise mydt3 keeps its CK=1
        ' filter, leaving the reset to the caller.
        If xii = -1 Then
            mydt3.DefaultView.RowFilter = ""
            ' Clearing mydt8 affects only the copy; the checked flags in mydt3 stay as they are
            ' until ShowGrid0 reloads.
            mydt8.Rows.Clear()
            Panel2.Visible = False
            Panel2.Refresh()
            Call ShowGrid0()
        End If

    End Sub
    ''' <summary>
    ''' Progress counter: Label11 must hold an integer, which Button4 sets to 0, and Label14 holds
    ''' the total. Refresh repaints inside the busy loop, so after three rows of ten the labels read
    ''' 3 / 10.
    ''' </summary>
    Private Sub BP2P(ByVal step1 As Integer)
        If step1 = 1 Then
            Label11.Text = Convert.ToInt32(Label11.Text) + 1
            Label11.Refresh()
            Label12.Text = " / "
            Label12.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Any edit outside the checkbox column marks the row for sub_cus by setting mydt3 column 0 to
    ''' 1 and colours it dark blue. It assumes mydt3 row order matches the grid's row index.
    ''' </summary>
    Private Sub DataGridView0_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView0.CellValueChanged
        If DataGridView0.RowCount > 0 Then
            If DataGridView0.CurrentCell.RowIndex >= 0 Then
                'CLick checkBoix Row
                If e.ColumnIndex = 0 Then Exit Sub

                mydt3.Rows(DataGridView0.CurrentRow.Index)(0) = 1
                DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.DarkBlue
                DataGridView0.Rows(DataGridView0.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.DarkBlue

            End If
        End If
    End Sub
    ''' <summary>
    ''' Remembers the tab for show_tap and reloads its data. Leaving TabPage1 ends batch mode by
    ''' clearing Labeltag and every highlight.
    ''' </summary>
    Private Sub TabControl4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl4.SelectedIndexChanged
        LAST_TAP = TabControl4.SelectedIndex
        SHOWDATA(TabControl4.SelectedIndex, False, False)

        If TabControl4.SelectedTab IsNot TabPage1 Then
            Labeltag.Text = ""
            For ii As Integer = 0 To DataGridViewX.RowCount - 1
                DataGridViewX.Item(0, ii).Style.BackColor = Color.White
                DataGridViewX.Item(0, ii).Style.SelectionBackColor = Color.White
            Next
        End If

        If Labeltag.Text <> "" Then
            ' The grid is 45 pixels shorter while batch mode is on (495 against 540).
            DataGridViewX.Size = New Size(760, 495)
        Else
            DataGridViewX.Size = New Size(760, 540)
        End If

        ' Only tabs 0 and 1 refresh O_TB, from mydt3 and mydt2 respectively. Other tabs keep the
        ' previous contents.
        If TabControl4.SelectedIndex = 0 Then
            '商品分類 
            O_TB.Clear()
            O_TB = OPEN_FORMLOG_TB(Me, TabControl4.SelectedIndex.ToString, mydt3)
        ElseIf TabControl4.SelectedIndex = 1 Then
            '顧客身份
            O_TB.Clear()
            O_TB = OPEN_FORMLOG_TB(Me, TabControl4.SelectedIndex.ToString, mydt2)
        End If


    End Sub

    Private Sub ComboC52_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC52.SelectionChangeCommitted
        ' Panel1_1 appears only when both conditions hold: value 'B' is chosen and pub_del1 is
        ' True.
        If ComboC52.SelectedValue = "B" Then
            If pub_del1 = True Then
                Panel1_1.Visible = True
            Else
                Panel1_1.Visible = False
            End If
        Else
            Panel1_1.Visible = False
        End If
    End Sub

    Private Sub ComboC715_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC715.SelectionChangeCommitted
        If ComboC715.SelectedValue = "A" Then
            Panel1_2.Visible = True
        Else
            Panel1_2.Visible = False
        End If
    End Sub

    Private Sub btnQry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQry.Click
        ShowGridT1()
    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Dim fm As New frmItemGroup
        fm.Owner = Me
        fm.ShowDialog()
    End Sub

    Private Sub DataGridViewC_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewC.CellContentClick

        If DataGridViewC.RowCount > 0 Then
            If DataGridViewC.CurrentCell.RowIndex >= 0 Then
                ' EndEdit commits any pending cell edit before the dialog opens.
                DataGridViewC.EndEdit()
                Select Case e.ColumnIndex
                    Case 1
                        Dim fm As New frmItemGroup
                        fm.Owner = Me
                        ' The group dialog receives column 1 of the clicked mydt6 row as G_ID.
                        fm.G_ID = mydt6.Rows(e.RowIndex)(1).ToString.Trim()
                        fm.ShowDialog()

                End Select

            End If
        End If
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Dim fm As New frmCardOutOptionEasy
        fm.Owner = Me
        Dim sOut As String = ""
        ' The grid is reloaded only when the dialog reports success through gHelp.
        If fm.gHelp(sOut) = True Then
            ShowGridT()
        End If

    End Sub

    Private Sub TxtMoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney.Leave
        ' BO_MONEY is set by the KeyUp handler and is never reset here. After one keystroke, every
        ' later Leave on either price box writes again.
        If BO_MONEY = True Then
            If Not Me.Owner Is Nothing Then
                Try
                    Dim tSql As String = ""
                    ' Both prices are written together from both text boxes, keyed on TxtA01,
                    ' which DataGridViewX_CellClick fills. CDBL_X turns the text into a number.
                    tSql = "Update TBA011 set C09=" & CDBL_X(TxtMoney.Text) & ", C06=" & CDBL_X(TxtMoney_STAFF.Text) & " where A01='" & TxtA01.Text.Replace("'", "''") & "'"
                    AdoConn1.objCmd.CommandText = tSql
                    AdoConn1.objCmd.ExecuteNonQuery()
                    funLog("H", "", 0, 0, "E|" & TxtC01.Text.Trim, "", "", "", "", Nothing, "")

                    Dim sMsg As String = ""
                    ' A False result raises its message, but the empty Catch ends the handler
                    ' without showing it. Database errors end it the same way.
                    If fun_商品售價異動(AdoConn1, TxtA01.Text, sMsg) = False Then
                        Err.Description = sMsg
                        Err.Raise(1)
                    End If
                Catch ex As Exception

                End Try


            End If


        End If
    End Sub

    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Dim fm As New frmItemInput3
        fm.Owner = Me
        Dim sOut As Integer = 0
        If fm.gHelp(sOut) = True Then
            Try
                ' A count of 0 leaves the screen unchanged; a non-zero count shows the message,
                ' starts Timer1 and reloads the grid.
                If sOut <> 0 Then
                    Me.Labelmsg3.Text = fw("匯入了 " & sOut.ToString & " 筆資料。")
                    Labelmsg3.Visible = True
                    Timer1.Enabled = True
                    ShowgridC()
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub TxtMoney_STAFF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney_STAFF.Leave
        If BO_MONEY = True Then
            If Not Me.Owner Is Nothing Then
                Try
                    Dim tSql As String = ""
                    ' Same write as TxtMoney_Leave, but without a log entry.
                    tSql = "Update TBA011 set C09=" & CDBL_X(TxtMoney.Text) & ", C06=" & CDBL_X(TxtMoney_STAFF.Text) & " where A01='" & TxtA01.Text.Replace("'", "''") & "'"
                    AdoConn1.objCmd.CommandText = tSql
                    AdoConn1.objCmd.ExecuteNonQuery()

                    Dim sMsg As String = ""
                    If fun_商品售價異動(AdoConn1, TxtA01.Text, sMsg) = False Then
                        Err.Description = sMsg
                        Err.Raise(1)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub LinkLabelC141A_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelC141A.LinkClicked
        Dim fm As New frmCardOutOption
        fm.Owner = Me
        fm.ShowDialog()
    End Sub

    Private Sub ComboC141_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC141.SelectionChangeCommitted
        ' 'A' hides the C712 label, combo and Panel1_3; any other value shows all three.
        If ComboC141.SelectedValue = "A" Then
            lblC712.Visible = False
            ComboC712.Visible = False
            Panel1_3.Visible = False
        Else
            lblC712.Visible = True
            ComboC712.Visible = True
            Panel1_3.Visible = True

        End If

    End Sub

    Private Sub TxtMoney_STAFF_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoney_STAFF.KeyUp
        BO_MONEY = True
    End Sub




    Private Sub show_tap()
        ' TabPage13 is detached unless PuC109 is 'A'.
        If PuC109 <> "A" Then
            TabPage13.Parent = Nothing
        End If

        ' TabPage1 is shown only when the grid has more than one row. With one row or none, the
        ' batch buttons are hidden too.
        If DataGridViewX.RowCount <= 1 Then
            TabPage1.Parent = Nothing
            Button4.Visible = False
            ButtonUP2.Visible = False
        Else
            TabPage1.Parent = TabControl4

            ' Setting SelectedIndex fires TabControl4_SelectedIndexChanged when the index changes,
            ' which reloads that tab's data.
            TabControl4.SelectedIndex = LAST_TAP
            ' With no owner the two batch buttons keep their current visibility. When the owner is
            ' frmItemAddBatch they are always hidden.
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmItemAddBatch" Then
                    Button4.Visible = False
                    ButtonUP2.Visible = False
                Else
                    Button4.Visible = True
                    ButtonUP2.Visible = True
                End If
            End If
        End If


    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim fm As New frmItemWHSaleOutput
        fm.Owner = Me
        fm.ShowDialog()
        ' ShowDialog returns only after the dialog closes, so Close and Dispose just release it.
        fm.Close()
        fm.Dispose()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim fm As New frmItemInput4
        fm.Owner = Me
        fm.ShowDialog()
        fm.Close()
        fm.Dispose()
        ' The grid is reloaded after the input dialog closes, so anything it saved is shown.
        ShowGrid()
    End Sub

    Private Sub ComboC791_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC791.SelectionChangeCommitted
        If ComboC791.SelectedValue.ToString.Trim = "A" Then
            Panel1_21.Visible = True
        Else
            Panel1_21.Visible = False
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim fm As New frmItemInput5
        fm.Owner = Me
        fm.ShowDialog()
        fm.Close()
        fm.Dispose()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim fm As New frmCusSalesOffPut
        fm.Owner = Me
        fm.ShowDialog()
        fm.Close()
        fm.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '批次修改會員資料

        If DataGridView0.RowCount = 0 Then
            ' Batch mode requires rows in DataGridView0, because sub_cus reads the checked rows of
            ' mydt3.
            MsgBox_fw("沒有任何資料可修改", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Label14.Text = mydt3.Rows.Count
        ' Resetting to 0 lets BP2P count the rows processed against the total in Label14.
        Label11.Text = 0
        DataGridViewX.Size = New Size(760, 495)
        Labeltag.Text = "CUS"
        ' Switching to TabPage1 before highlighting matters because the tab handler clears
        ' highlights only on other tabs. All rows start highlighted, so every item is included
        ' until deselected.
        TabControl4.SelectedTab = TabPage1
        For ii As Integer = 0 To DataGridViewX.RowCount - 1
            DataGridViewX.Item(0, ii).Style.BackColor = LockColor
            DataGridViewX.Item(0, ii).Style.SelectionBackColor = LockColor
        Next

    End Sub


    Private Sub DataGridViewX_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewX.CellClick
        Dim ss As String = ""
        If DataGridViewX.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ss = (DataGridViewX.Rows(e.RowIndex).Cells.Item(0).Value)
            TxtA01.Text = ss
            Dim mydt7 As New DataTable
            ' Loads the clicked item's name, C04 and both prices from TBA011. TxtA01 also becomes
            ' the key for the price Leave handlers.
            If Fun_GetData(AdoConn1, " select C01,C04,C09,C06 From TBA011 Where A01=" & SqlInsert(ss) & "", mydt7, False) = True Then
                TxtC01.Text = mydt7.Rows(0)("C01").ToString

                TxtMoney.Text = FormatRound(mydt7.Rows(0)("C09").ToString, False, False)
                TxtMoney_STAFF.Text = FormatRound(mydt7.Rows(0)("C06").ToString, False, False)

                ComboC04.SelectedValue = mydt7.Rows(0)("C04").ToString.Trim
            End If

            ' In batch mode a click toggles the row between LockColor and white, adding it to or
            ' removing it from the items sub_cus updates.
            If Labeltag.Text <> "" Then
                If DataGridViewX.Item(0, e.RowIndex).Style.BackColor = LockColor Then
                    DataGridViewX.Item(0, e.RowIndex).Style.BackColor = Color.White
                    DataGridViewX.Item(0, e.RowIndex).Style.SelectionBackColor = Color.White
                Else
                    DataGridViewX.Item(0, e.RowIndex).Style.BackColor = LockColor
                    DataGridViewX.Item(0, e.RowIndex).Style.SelectionBackColor = LockColor
                End If
            End If

        End If

    End Sub


End Class
