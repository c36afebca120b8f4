' Runs the batch maintenance grid for items. The user ticks rows, which sets the CK column of mydt
' to 1, and the batch routines sub1 and sub2 then act on those ticked rows only. sub1 deletes each
' ticked item through subDel, and sub2 writes each ticked row's C31 back to TBA011. Each routine
' runs its whole batch inside one transaction on AdoConn1, so one failing row rolls back the whole
' batch, while Panel2, ProgressBar1, Label11 and Label14 show progress. Grid events keep mydt and
' DataGridView4 in step, and the text box handlers run lookups against TBA006 and TBA011 and
' reload the grid through ShowGrid.
Partial Public Class frmItemAddBatch_EZ
    Inherits System.Windows.Forms.Form

#Region " Menu "
    Private Sub sub1()
        Dim s As String = ""
        Dim dt As New DataTable
        '1.刪除
        mydt.DefaultView.RowFilter = "CK=1"
        dt = mydt.DefaultView.ToTable

        If dt.Rows.Count = 0 Then
            mydt.DefaultView.RowFilter = ""
            MsgBox_fw(fw("沒有選取任何資料。"))
            Exit Sub
        End If
        ' The bar's maximum equals the number of ticked rows. Label14 shows that total and Label11
        ' shows the running count, starting from "0".
        ProgressBar1.Maximum = dt.Rows.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = dt.Rows.Count
        Label14.Refresh()
        Label11.Text = "0"
        Label11.Refresh()
        Panel2.Visible = True
        Panel2.Refresh()

        Try
            ' The transaction is attached to objCmd, so every command sent through objCmd before
            ' Commit belongs to this one batch.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            For i = 0 To dt.Rows.Count - 1
                BP1(1)
                ' A non-empty return from subDel is taken as an error message and raised. This
                ' jumps to the Catch, which rolls back every row already deleted in this batch.
                s = subDel(dt.Rows(i)("A01").ToString.Trim, dt.Rows(i)("C01").ToString.Trim)
                If s <> "" Then
                    Err.Description = s
                    Err.Raise(1)
                End If
            Next i

            ' The log entry is written only when PuC41 is "Y", and it records the size of the
            ' batch. For example, 5 ticked rows are logged as 5.
            If PuC41 = "Y" Then
                Call funLog("H", "", 0, 0, fw("D|整批刪除") & dt.Rows.Count.ToString & fw("筆"), "", "", "", "", Nothing, "")
            End If

            ' Pub_Free_Sellp is called before Commit, so anything it sends through AdoConn1 in the
            ' transaction is committed or rolled back together with the deletions.
            Call Pub_Free_Sellp(AdoConn1)


            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            ' If the third of five rows fails, the first two deletions are undone as well, so the
            ' database keeps either the whole batch or none of it.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
        End Try

        ' These steps run after both success and failure. ShowGrid(P1) reloads the grid, and
        ' btnDelAll_Click sets P1 to the row that was current before the delete.
        mydt.DefaultView.RowFilter = ""
        Panel2.Visible = False
        Panel2.Refresh()
        Call ShowGrid(P1)
    End Sub

    ''' <summary>
    ''' Advances the progress display by one only when step1 is 1; any other value changes nothing.
    ''' Label11 holds the count as text, so it is parsed, incremented and written back, which needs
    ''' it to hold an integer; sub2 sets it to "0" before its loop.
    ''' </summary>
    Private Sub BP2P(ByVal step1 As Int32)
        If step1 = 1 Then
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
            Label11.Text = Convert.ToInt32(Label11.Text) + 1
            Label11.Refresh()
            Label12.Text = " / "
            Label12.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Closes the progress display and reports success. Labelcount shows the total rows in mydt,
    ''' not the number edited, and the grid is reloaded only when ComboC35 is "Y".
    ''' </summary>
    Private Sub BP2E()
        Panel2.Visible = False
        Labelcount.Text = fw("目前查詢 共 ") & mydt.Rows.Count & fw(" 筆")
        MsgBox_fw(fw("整批修改成功"))
        ProgressBar1.Value = 0
        If ComboC35.SelectedValue = "Y" Then Call ShowGrid(0)
    End Sub


    Private Sub sub2()

        Dim s As String = ""
        Dim S2 As String = ""
        '2.修改
        Dim dt As New DataTable
        ' The same ticked-row snapshot as in sub1. The filter is cleared again on the empty path
        ' and after the batch.
        mydt.DefaultView.RowFilter = "CK=1"
        dt = mydt.DefaultView.ToTable

        If dt.Rows.Count = 0 Then
            mydt.DefaultView.RowFilter = ""
            MsgBox_fw(fw("沒有選取任何資料。"))
            Exit Sub
        End If
        ProgressBar1.Maximum = dt.Rows.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = dt.Rows.Count
        Label14.Refresh()
        Label11.Text = "0"
        Label11.Refresh()
        Panel2.Visible = True
        Panel2.Refresh()

        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            Dim i As Int32
            For i = 0 To dt.Rows.Count - 1
                BP2P(1)
                ' A non-empty message from ChackData aborts the whole batch the same way as in
                ' sub1. This happens before the update for the row runs, so earlier rows are
                ' rolled back too.
                s = ChackData(dt.Rows(i)("C31") & "", "主料號", "50")

                If s.Trim <> "" Then
                    Err.Description = s
                    Err.Raise(1)
                End If
                ' Only C31 is updated, keyed by A01. Appending "" turns a DBNull C31 into an empty
                ' string before it goes through SqlInsert.
                S2 = " Update TBA011 set "
                S2 = S2 & String.Format(String.Format("C31={0}", SqlInsert(dt.Rows(i)("C31") & "")))
                S2 = S2 & " where A01=" & SqlInsert(dt.Rows(i)("A01").ToString.Trim)
                AdoConn1.objCmd.CommandText = S2
                AdoConn1.objCmd.ExecuteNonQuery()
                ' P_logCH is set to this row's SQL just before up_short runs for the same A01, so
                ' each row's statement is in place when up_short runs.
                P_logCH = S2
                Call up_short(True, dt.Rows(i)("A01").ToString.Trim)
            Next i

            ' As in sub1, Pub_Free_Sellp runs inside the transaction, before Commit.
            Call Pub_Free_Sellp(AdoConn1)

            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)

        End Try
        mydt.DefaultView.RowFilter = ""
        Panel2.Visible = False
        Panel2.Refresh()
        Call ShowGrid(P1)
    End Sub


#End Region

    ''' <summary>
    ''' Deletes the ticked rows, not the row under the cursor. The current row index is kept in P1
    ''' only so that sub1 can reload the grid at that position.
    ''' </summary>
    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        If DataGridView4.RowCount = 0 Then
            MsgBox_fw(fw("沒有任何資料可刪除"))
            Exit Sub
        End If

        If MsgBox_fw(fw("確認是否要刪除?"), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        P1 = DataGridView4.CurrentRow.Index
        Call sub1()
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops DataGridView from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub DataGridView4_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView4.DataError

    End Sub


    ''' <summary>
    ''' Saves the chosen C137 to the TBA001WH row of PuWarehouse. An empty choice is ignored. PuC137
    ''' caches the last saved value, so choosing the same value again sends no update.
    ''' </summary>
    Private Sub ComboC137_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC137.SelectionChangeCommitted
        Dim s As String
        Dim C137Y As String = ""
        ' Concatenating "" turns a Nothing SelectedValue into an empty string, so Trim does not
        ' fail when nothing is selected.
        If Trim(ComboC137.SelectedValue & "") = "" Then
            C137Y = ""
        Else
            C137Y = ComboC137.SelectedValue.ToString.Trim
        End If

        If C137Y <> "" Then

            If PuC137 = C137Y Then Exit Sub
            s = " Update TBA001WH Set "
            s += String.Format("C137={0}", SqlInsert(C137Y))
            s += " where A01=" & SqlInsert(PuWarehouse)
            AdoConn1.objCmd.CommandText = s
            AdoConn1.objCmd.ExecuteNonQuery()
            PuC137 = C137Y
        End If
    End Sub


    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        ' The arrays are sized ColN + 1 and indexed from 1, so slot 0 is unused and slots 1 to 3
        ' describe the three selected columns.
        Dim HTitle() As String, ReStr() As Double, Sid(), ReW() As String 'Sid代表欄                 '是要顯示的欄(index)，用於帶值
        Dim QTitle As String = ""
        Dim s As String = ""
        Dim ColN As Integer = 3

        QTitle = LanguageText("1298")            '標題
        ReDim HTitle(ColN)          '標題項數
        ReDim ReStr(ColN)           '欄寬
        ReDim Sid(ColN)         '索引
        ReDim ReW(ColN)         '各欄位的格式

        HTitle(1) = fw("代碼") : ReStr(1) = 1
        HTitle(2) = fw("簡稱") : ReStr(2) = 1
        HTitle(3) = fw("名稱") : ReStr(3) = 1

        s = " Select  a.A01,a.C01,a.C02 "

        s &= " From TBA006 a Where 1=1  and a.C19='A' "
        s += " order by a.A01  "

        ' On a successful pick, gHelp fills Sid, and Sid(1) and Sid(2) hold A01 and C01 of the
        ' chosen TBA006 row. On cancel both fields are cleared. Changing Label3 also refreshes
        ' frmItemWH_a through Label3_TextChanged.
        If frmSupplierQuest.gHelp(QTitle, s, HTitle, ReStr, Sid, ReW, "A", False) Then
            TxtC02.Text = Sid(1)
            Label3.Text = Sid(2)
        Else
            TxtC02.Text = ""
            Label3.Text = ""
        End If

    End Sub


    Private Sub TxtC30_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC30.KeyPress
        If e.KeyChar = Chr(13) Then
            If TxtC30.Text.Trim <> "" Then
                ComboC04.SelectedValue = ""
                TxtC01.Text = ""
                ' With size and colour items, the first TBA011 code matching the typed C30 is cut
                ' down to its base code. The grid is then filtered by that base code and the
                ' cursor is placed on the exact item.
                If pub_size_color Then 'size color
                    Dim s As String = ""
                    Dim s1 As String = ""
                    Dim s2 As String = ""
                    s = "select top 1 C01 from TBA011 where C30=" & SqlInsert(TxtC30.Text.Trim)
                    s1 = Fun_GetData(AdoConn1, s)
                    s1 = s1.Trim
                    s2 = s1
                    If s1.Trim <> "" Then 'size color
                        Dim FL As Boolean = False
                        ' The cuts are tried in order, and only the first one that applies is
                        ' used. "AB12-RED" becomes "AB12", "AB12_S" becomes "AB12", and "AB12(S)"
                        ' becomes "AB12" because the first ")" is also the last character.
                        If InStr_fw(s1, "-") <> 0 Then '有符號
                            s2 = s1.Remove(s1.IndexOf("-"))
                            FL = True
                        End If

                        If FL = False Then
                            If InStr_fw(s1, "_") <> 0 Then '有符號
                                s2 = s1.Remove(s1.IndexOf("_"))
                                FL = True
                            End If
                        End If
                        If FL = False Then
                            If InStr_fw(s1, ")") <> 0 And s1.IndexOf(")") = s1.Length - 1 Then
                                s2 = s1.Remove(s1.LastIndexOf("("))
                                FL = True
                            End If

                        End If

                        ' The grid is jumped to only when a cut was made. Any "[" part is also
                        ' removed, so "AB12[X]-RED" becomes "AB12[X]" and then "AB12".
                        If s1 <> s2 Then
                            If InStr_fw(s2, "[") <> 0 Then s2 = s2.Remove(s2.IndexOf("["))
                            TxtC01.Text = s2
                            TxtC30.Text = ""
                            Call ShowGrid(0)
                            Dim ws As Int32 = 0
                            ' ws tracks the row index by hand. The loop stops at the first row
                            ' whose cell 1 or cell 2 equals the full code, then selects that row
                            ' and makes it current.
                            For Each Datarow As DataGridViewRow In DataGridView4.Rows
                                If DataGridView4.Rows(ws).Cells(1).Value.ToString.Trim = s1.Trim _
                                    Or DataGridView4.Rows(ws).Cells(2).Value.ToString.Trim = s1.Trim Then
                                    DataGridView4.Rows(ws).Selected = True '找到之後，選取該列
                                    DataGridView4.CurrentCell = DataGridView4.Rows(ws).Cells(0) '將焦點移至找到的位置
                                    Exit For
                                Else
                                    ws = ws + 1 '找下一列
                                End If
                            Next
                            DataGridView4.Refresh()

                            ' TxtC01 is cleared after the filtered reload, so the base code is not
                            ' kept as a filter for later searches.
                            TxtC01.Text = ""
                            Exit Sub
                        End If

                    End If
                End If
                ' This is the plain path: the grid is reloaded while TxtC30 still holds the typed
                ' text, and the box is cleared only afterwards.
                Call ShowGrid(0)
                TxtC30.Text = ""
            End If
        End If

    End Sub

    Private Sub TextBox1X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1X.KeyPress
        If e.KeyChar = Chr(13) Then
            If TextBox1X.Text.Trim <> "" Then
                ' On Enter, both range boxes must be numeric. IsNumeric("") is False, so "10" with
                ' an empty partner box also shows the warning. This only warns and blocks nothing
                ' else.
                If Not (IsNumeric(TextBox1X.Text.Trim) And IsNumeric(TextBox2X.Text.Trim)) Then
                    MsgBox_fw(fw("此處僅能輸入數字區間，如需輸入非數字") & vbCrLf2 & fw("請使用關鍵字。"))
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub TextBox2X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2X.KeyPress
        If e.KeyChar = Chr(13) Then
            If TextBox2X.Text.Trim <> "" Then
                If Not (IsNumeric(TextBox1X.Text.Trim) And IsNumeric(TextBox2X.Text.Trim)) Then
                    MsgBox_fw(fw("此處僅能輸入數字區間，如需輸入非數字") & vbCrLf2 & fw("請使用關鍵字。"))
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks every row. When ComboC35 is "Y", only column 12 is set and nothing is
    ''' recoloured. Otherwise column 0 (CK) and column 12 are set, and each grid row at the same
    ''' index is coloured navy or black.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        ProgressBar1.Maximum = mydt.Rows.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = mydt.Rows.Count
        Label14.Refresh()
        Label11.Text = "0"
        Label11.Refresh()
        Panel2.Visible = True
        Panel2.Refresh()


        For i = 0 To mydt.Rows.Count - 1
            If ComboC35.SelectedValue = "Y" Then
                mydt.Rows(i)(12) = CheckBox2.Checked
            Else
                mydt.Rows(i)(0) = CheckBox2.Checked
                mydt.Rows(i)(12) = CheckBox2.Checked
                If CDbl(mydt.Rows(i)(0).ToString.Trim) = 1 Then
                    DataGridView4.Rows(i).DefaultCellStyle.ForeColor = Color.Navy
                    DataGridView4.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Navy
                Else
                    DataGridView4.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                    DataGridView4.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Black
                End If
            End If
            BP1(1)
        Next

        ' Resets the progress display after the loop, so the next batch starts from zero.
        ProgressBar1.Maximum = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = "0"
        Label14.Refresh()
        Label11.Text = "0"
        Label11.Refresh()
        Panel2.Visible = False
        Panel2.Refresh()
    End Sub


    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick
        If DataGridView4.RowCount <= 0 Then Exit Sub
        If DataGridView4.CurrentCell.RowIndex < 0 Then Exit Sub

        ' EndEdit commits the checkbox click, so the value read from mydt below is the new tick
        ' state.
        DataGridView4.EndEdit()
        Dim myColumn As Int32
        myColumn = e.ColumnIndex

        Select Case myColumn
            Case 0 ' Ck
                If mydt.Rows(DataGridView4.CurrentRow.Index)(0).ToString.Trim = 1 Then
                    DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
                    DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
                    GRIDCK_SHIFT(DataGridView4, e, 0, "1", GridSelectColor)
                Else
                    DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Black
                    DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Black
                    GRIDCK_SHIFT(DataGridView4, e, 0, "0", Color.Black)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Any edit outside column 0 ticks the edited row and colours it navy, so edited rows are
    ''' picked up by the next batch.
    ''' </summary>
    Private Sub DataGridView4_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellValueChanged
        If DataGridView4.RowCount <= 0 Then Exit Sub
        If DataGridView4.CurrentCell.RowIndex < 0 Then Exit Sub

        ' BTxtC04L suppresses exactly one CellValueChanged event and resets itself.
        If BTxtC04L Then
            BTxtC04L = False
            Exit Sub
        End If
        If e.ColumnIndex = 0 Then Exit Sub

        mydt.Rows(DataGridView4.CurrentRow.Index)(0) = 1
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
        Dim Colname = DataGridView4.Columns(e.ColumnIndex).Name.ToUpper

        '---倉庫、廠商
        If Colname = "C04".ToUpper OrElse Colname = "C07".ToUpper _
            OrElse Colname = "C58".ToUpper OrElse Colname = "C48".ToUpper _
            OrElse Colname = "C59".ToUpper Then
            ' The offer is made only when more than one row is ticked and the edited row is one of
            ' them. For example, with three rows ticked, a new C04 typed in one row is copied to
            ' the other two after OK.
            If mydt.AsEnumerable.Where(Function(x) x("CK") = "1").Count > 1 _
                        AndAlso mydt.Rows(DataGridView4.CurrentRow.Index)(0) = 1 Then
                If MsgBox_fw("是否將其他選項變更為同一值", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Dim i1 As Int32
                    For i1 = 0 To mydt.Rows.Count - 1
                        If mydt.Rows(i1)(0) = 1 Then
                            mydt.Rows(i1)(e.ColumnIndex) = mydt.Rows(DataGridView4.CurrentRow.Index)(e.ColumnIndex)
                        End If
                    Next
                End If
            End If
        End If

        ' An edit to C36 or C37 marks the edited row by setting C56 to "Y".
        Select Case DataGridView4.Columns(e.ColumnIndex).Name.ToLower
            Case "C36".ToLower, "C37".ToLower '尺寸顏色
                mydt.Rows(e.RowIndex)("C56") = "Y"
        End Select
    End Sub

    Private Sub TextBox1X_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1X.TextChanged
        If TextBox1X.Text.Trim <> "" Then
            If Not (IsNumeric(TextBox1X.Text.Trim)) Then
                MsgBox_fw(fw("此處僅能輸入數字區間，如需輸入非數字") & vbCrLf2 & fw("請使用關鍵字。"))
                Exit Sub
            End If
        End If
    End Sub

    Private Sub TextBox2X_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2X.TextChanged
        If TextBox2X.Text.Trim <> "" Then
            If Not (IsNumeric(TextBox2X.Text.Trim)) Then
                MsgBox_fw(fw("此處僅能輸入數字區間，如需輸入非數字") & vbCrLf2 & fw("請使用關鍵字。"))
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Counts grid rows whose cell 0 equals 1 after committing any pending edit. The return value
    ''' starts at 0, so an empty grid returns 0.
    ''' </summary>
    Private Function count_fun() As Int32
        DataGridView4.EndEdit()
        For i = 0 To DataGridView4.RowCount - 1
            If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                count_fun = count_fun + 1
            End If
        Next

    End Function

    Private Sub ComboC35_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC35.SelectionChangeCommitted
        ShowGrid(0)
    End Sub

    Private Sub DataGridView4_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView4.CurrentCellDirtyStateChanged
        ' Committing on every dirty change makes a checkbox click raise CellValueChanged at once,
        ' without the user first leaving the cell.
        DataGridView4.CommitEdit(DataGridViewDataErrorContexts.Commit) '當儲存格的內容改變時 儲存變更 
    End Sub

    ''' <summary>
    ''' Opens one shared frmItemWH_a for the current row. Nothing happens when A01 is blank or the
    ''' window is already open; Label3_TextChanged refreshes that open window instead.
    ''' </summary>
    Private Sub LinkLabC09_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        If DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim = "" Then Exit Sub
        If frmItemWH_a.Visible = True Then Exit Sub
        frmItemWH_a.Owner = Me
        frmItemWH_a.gHelp(DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C01").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C09").Value.ToString.Trim, _
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C06").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C04").Value.ToString.Trim)
        frmItemWH_a.Show()
    End Sub

    Private Sub DataGridView4_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView4.DataBindingComplete

    End Sub

    ''' <summary>
    ''' Reloads the open frmItemWH_a with the current row's values whenever Label3 changes, for
    ''' example after the TxtC02 lookup.
    ''' </summary>
    Private Sub Label3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.TextChanged
        If frmItemWH_a.Visible = True Then
            frmItemWH_a.Owner = Me
            frmItemWH_a.gHelp(DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C01").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C09").Value.ToString.Trim, _
            DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C06").Value.ToString.Trim, DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C04").Value.ToString.Trim)
        End If

    End Sub

    ''' <summary>
    ''' The supplier dialog is modal, so subReSupp recounts only after the dialog is closed.
    ''' </summary>
    Private Sub lkSupplier_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSupplier.LinkClicked
        Dim frmItemSupplier1 As New frmItemSupplier
        frmItemSupplier1.Owner = Me
        frmItemSupplier1.ShowDialog()

        Call subReSupp()
    End Sub

    ''' <summary>
    ''' Shows how many TBA006Item rows have A02 equal to the item code in txtA01.
    ''' </summary>
    Private Sub subReSupp()
        lkSupplier.Text = fw("共有 ") & Fun_GetData(AdoConn1, "select count(*) from TBA006Item where A02 =" & SqlInsert(txtA01.Text) & "") & fw(" 家供應商")
        lkSupplier.Refresh()
    End Sub
End Class
