' Drives the batch screen's controls. Filters and Enter keys reload the grid through ShowGrid, and
' the tick boxes set column 0 (CK) of mydt and colour the rows. The update and delete buttons save
' the current row index in P1 before sub2 or sub1 runs, so the reloaded grid returns to it. sub1
' deletes each ticked item through subDel inside one transaction and rolls the whole batch back at
' the first failure, with BP1 stepping the progress panel once per item. Clicking a row sets
' txtA01, which the picture box uses to load or replace that item's stored image.
Partial Public Class frmItemAddBatch

    ' These handlers are frmItemAddBatch_EZ's, whose grid and filters this form repeats.

    ''' <summary>Fills the filters and the grid's choice columns as frmItem does for the same item fields, and the sort with the saved PuC137.</summary>
    Private Sub frmItemAddBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is True the caption is prefixed with the form's name, e.g.
        ' "[frmItemAddBatch]" before the normal title.
        Text = IIf(Fun_Days.titletype = True, "[" & Name & "]", "") & Text
        Me.Icon = MBastIn.AppFromIcon()
        Dim sC04 As String = "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01"
        ' The same category query fills both the filter combo (with an added blank entry so no
        ' category can be chosen) and the grid's category column.
        ComboLists(ComboC04, sC04, "AddSpace")
        ComboLists(C04, sC04, "TextClear")
        ComboLists(C07, "Select A01 as cNo,C01 as cText From TBA105", "TextClear")
        ComboLists(C58, "Select A01 as cNo,C01 as cText From TBA115", "TextClear")
        ComboListsNotDB(C48, {"Y", "N", "E", "D"}, {pub_getTBA011_Name("C48", "Y"), pub_getTBA011_Name("C48", "N"), pub_getTBA011_Name("C48", "E"), pub_getTBA011_Name("C48", "D")})
        ComboListsNotDB(C56, {"N", "Y"}, {pub_getTBA011_Name("C56", "N"), pub_getTBA011_Name("C56", "Y")})
        ComboListsNotDB(C59, {"N", "Y"}, {fw("應稅商品"), fw("免稅商品")})
        ComboListsNotDB(ComboC35, {"N", "Y"}, {"N", "Y"})
        ComboListsNotDB(ComboC137, {"A", "B"}, {fw("代號"), fw("名稱")})
        ' Restores the sort choice that ComboC137_SelectionChangeCommitted saved for this
        ' warehouse.
        ComboC137.SelectedValue = PuC137
        Panelx.Visible = pub_size_color
        Call EZ_POWER("1004", , , , , Nothing, btnUpdate, btnDelAll, btnQry)  'the item master's rights (frmItem.myFromID)
        Fun_frmAuto.SetFontSize(Me)
    End Sub

    Private Sub frmItemAddBatch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmItemAddBatch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Rescaling is skipped while minimized and resumes on the next resize from a normal or
        ' maximized state.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Fun_frmAuto.SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    Private Sub btnQry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQry.Click
        Call ShowGrid(0)
    End Sub

    ''' <summary>Enter in the keyword box runs the query.</summary>
    Private Sub TxtC01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC01.KeyPress
        If e.KeyChar = Chr(13) Then Call ShowGrid(0)
    End Sub

    ''' <summary>Writes the ticked rows (sub2), keeping the current row as btnDelAll does.</summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If DataGridView4.RowCount = 0 Then
            MsgBox_fw(fw("沒有任何資料可修改"))
            Exit Sub
        End If
        ' P1 is only taken after the user confirms, so cancelling leaves the previously saved
        ' position untouched.
        If MsgBox_fw(fw("確認是否要修改?"), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        P1 = DataGridView4.CurrentRow.Index
        Call sub2()
    End Sub

    ''' <summary>Ticks or clears every row, coloured as a single tick in CellContentClick.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' EndEdit commits any half-typed cell first so it is not lost when every row's tick is
        ' overwritten.
        DataGridView4.EndEdit()
        Dim c As Color = IIf(CheckBox1.Checked, Color.Navy, Color.Black)
        For i As Integer = 0 To mydt.Rows.Count - 1
            mydt.Rows(i)(0) = IIf(CheckBox1.Checked, 1, 0)
            ' The guard keeps colouring within the grid's rows in case mydt holds more rows than
            ' the grid shows.
            If i < DataGridView4.RowCount Then
                DataGridView4.Rows(i).DefaultCellStyle.ForeColor = c
                DataGridView4.Rows(i).DefaultCellStyle.SelectionForeColor = c
            End If
        Next
    End Sub

    ''' <summary>The clicked row becomes the single item (txtA01) whose picture picup_sql replaces; its stored picture is shown.</summary>
    Private Sub DataGridView4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 OrElse e.RowIndex >= DataGridView4.RowCount Then Exit Sub
        txtA01.Text = (DataGridView4.Rows(e.RowIndex).Cells(1).Value & "").Trim
        Dim sPath As String = ""
        ' The stored picture is looked up by item code under the application folder, e.g. code
        ' "A100" gives Apppath & "\Image\ItemA100". load_pic returns the found path in sPath for
        ' txtPhoto.
        Fun_App3.load_pic(sPath, PictureBox1, Fun_Days.Apppath & "\Image\Item" & txtA01.Text)
        txtPhoto.Text = sPath
    End Sub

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
            ' One transaction covers every delete, the log entry and Pub_Free_Sellp, so they
            ' commit or roll back together.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            For i = 0 To dt.Rows.Count - 1
                BP1(1)
                ' subDel reports failure as a message instead of throwing. The message is put into
                ' Err.Description and raised, so the Catch rolls back every delete made earlier in
                ' this batch and passes Err to ShowMsg.
                s = subDel(dt.Rows(i)("A01").ToString.Trim, dt.Rows(i)("C01").ToString.Trim)
                If s <> "" Then
                    Err.Description = s
                    Err.Raise(1)
                End If
            Next i

            If PuC41 = "Y" Then
                Call funLog("H", "", 0, 0, fw("D|整批刪除") & dt.Rows.Count.ToString & fw("筆"), "", "", "", "", Nothing, "")
            End If

            ' Runs on AdoConn1 inside the open transaction, after all deletes, so it is undone
            ' with them if the commit is not reached.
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
        ' The grid is reloaded whether the batch committed or rolled back, so deleted items
        ' disappear and restored ones stay.
        Call ShowGrid(P1)
    End Sub

    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        If DataGridView4.RowCount = 0 Then
            MsgBox_fw(fw("沒有任何資料可刪除"))
            Exit Sub
        End If

        If MsgBox_fw(fw("確認是否要刪除?"), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        ' CurrentRow is read after confirmation, as btnUpdate does, so ShowGrid(P1) in sub1
        ' returns near the same position.
        P1 = DataGridView4.CurrentRow.Index
        Call sub1()
    End Sub

    Private Sub ComboC137_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC137.SelectionChangeCommitted
        Dim s As String
        Dim C137Y As String = ""
        If Trim(ComboC137.SelectedValue & "") = "" Then
            C137Y = ""
        Else
            C137Y = ComboC137.SelectedValue.ToString.Trim
        End If

        ' An empty selection writes nothing.
        If C137Y <> "" Then

            ' The same choice as the stored PuC137 skips the database write. Otherwise TBA001WH
            ' for the current warehouse (PuWarehouse) is updated, and PuC137 follows so the next
            ' Load restores it.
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
        ' A read-only box does not open the lookup.
        If TxtC02.ReadOnly Then Exit Sub
        Dim HTitle() As String, ReStr() As Double, Sid(), ReW() As String 'Sid代表欄                 '是要顯示的欄(index)，用於帶值
        Dim QTitle As String = ""
        Dim s As String = ""
        Dim ColN As Integer = 3

        QTitle = LanguageText("1298")            '標題
        ' The arrays are sized ColN + 1, and entries 1 to 3 match the three selected columns A01,
        ' C01, C02.
        ReDim HTitle(ColN)          '標題項數
        ReDim ReStr(ColN)           '欄寬
        ReDim Sid(ColN)         '索引
        ReDim ReW(ColN)         '各欄位的格式

        HTitle(1) = fw("代碼") : ReStr(1) = 1
        HTitle(2) = fw("簡稱") : ReStr(2) = 1
        HTitle(3) = fw("名稱") : ReStr(3) = 1

        s = " Select  a.A01,a.C01,a.C02 "

        ' Only TBA006 rows whose C19 is 'A' are offered, ordered by code.
        s &= " From TBA006 a Where 1=1  and a.C19='A' "
        s += " order by a.A01  "

        If frmSupplierQuest.gHelp(QTitle, s, HTitle, ReStr, Sid, ReW, "A", False) Then
            ' On a pick, Sid(1) holds the code for the filter box and Sid(2) the short name shown
            ' in Label3. A cancelled lookup clears both.
            TxtC02.Text = Sid(1)
            Label3.Text = Sid(2)
        Else
            TxtC02.Text = ""
            Label3.Text = ""
        End If

    End Sub

    Private Sub TxtC30_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC30.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty box does nothing. Otherwise the category and keyword filters are cleared so
            ' the query runs on this value alone.
            If TxtC30.Text.Trim <> "" Then
                ComboC04.SelectedValue = ""
                TxtC01.Text = ""
                If pub_size_color Then 'size color
                    Dim s As String = ""
                    Dim s1 As String = ""
                    Dim s2 As String = ""
                    ' With sizes and colours on, the first item carrying this C30 value supplies
                    ' its name in s1, and s2 becomes its base name.
                    s = "select top 1 C01 from TBA011 where C30=" & SqlInsert(TxtC30.Text.Trim)
                    s1 = Fun_GetData(AdoConn1, s)
                    s1 = s1.Trim
                    s2 = s1
                    If s1.Trim <> "" Then 'size color
                        Dim FL As Boolean = False
                        ' The base name is cut at the first "-", else at the first "_", else at
                        ' the last "(" when the name ends with ")". For example "Shirt-Red" and
                        ' "Shirt(L)" both give "Shirt".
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

                        ' Only when a suffix was cut is the grid loaded by base name (after also
                        ' cutting at "["), and the row whose column 1 or 2 equals the full name s1
                        ' is selected.
                        If s1 <> s2 Then
                            If InStr_fw(s2, "[") <> 0 Then s2 = s2.Remove(s2.IndexOf("["))
                            TxtC01.Text = s2
                            TxtC30.Text = ""
                            Call ShowGrid(0)
                            Dim ws As Int32 = 0
                            For Each Datarow As DataGridViewRow In DataGridView4.Rows
                                ' ws advances in step with the loop, so it always indexes the row
                                ' being tested.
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

                            ' The keyword box is emptied after the query; the grid still shows the
                            ' base-name result.
                            TxtC01.Text = ""
                            Exit Sub
                        End If

                    End If
                End If
                ' With no suffix found, or sizes and colours off, the grid is queried on the C30
                ' value itself and the box is then cleared.
                Call ShowGrid(0)
                TxtC30.Text = ""
            End If
        End If

    End Sub

    Private Sub TextBox1X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1X.KeyPress
        If e.KeyChar = Chr(13) Then
            If TextBox1X.Text.Trim <> "" Then
                ' Whenever one bound is filled, both must be numeric. For example "10" with an
                ' empty second box fails, because "" is not numeric.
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


        ' With ComboC35 set to "Y" only column 12 is set, and ticks and colours stay as they were.
        ' Otherwise column 12, the tick in column 0 and the row colour all follow CheckBox2.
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

        ' The progress panel is reset and hidden once every row is done.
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
        ' EndEdit pushes the clicked checkbox's new value into mydt first; without it, column 0
        ' would still hold the value from before the click.
        If DataGridView4.CurrentCell.RowIndex < 0 Then Exit Sub

        DataGridView4.EndEdit()
        Dim myColumn As Int32
        myColumn = e.ColumnIndex

        Select Case myColumn
            Case 0 ' Ck
                ' A ticked row turns navy and an unticked one black. GRIDCK_SHIFT receives the
                ' same tick value with GridSelectColor or black.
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

    ''' <summary>Suppresses the grid's own error box for a bad cell value.</summary>
    Private Sub DataGridView4_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView4.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Picks a picture for the current item (or every ticked item) and stores it as picup_sql does for a dropped one.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Nothing happens unless a row has been clicked (txtA01) or count_fun returns a non-zero
        ' count.
        If txtA01.Text.Trim = "" AndAlso count_fun() = 0 Then Exit Sub
        ' The dialog is created on first use and kept in ofd for later clicks.
        If ofd Is Nothing Then ofd = New OpenFileDialog
        Dim FNm As String = ""
        Fun_App3.selectPic(ofd, PictureBox1, FNm)
        ' An empty FNm means no file was chosen, so nothing is stored.
        If FNm = "" Then Exit Sub
        txtPhoto.Text = FNm
        Call picup_sql()
    End Sub

    ''' <summary>Shows the current item's stored picture in a large window.</summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Fun_App3.ShowPigPic(Fun_Days.Apppath & "\Image\Item" & txtA01.Text.Trim)
    End Sub

    ''' <summary>How the batch change and delete work, shown as the form's other hints are.</summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Fun_Days.MsgBox_fw("1.請先查詢出資料後，勾選您要修改或刪除的商品" & Fun_Days.strNewLine2 & _
                           "2.直接在表格中修改後，按【整批修改】存檔" & Fun_Days.strNewLine2 & _
                           "3.按【整批刪除】刪除勾選的商品")
    End Sub

    ''' <summary>One step of the progress panel, as BP2P in frmItemAddBatch_EZ.</summary>
    Private Sub BP1(ByVal step1 As Integer)
        ' Only a step of 1 advances the panel; any other value changes nothing. Label11 counts the
        ' items done, shown against the total the caller put in Label14.
        If step1 = 1 Then
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
            Label11.Text = Convert.ToInt32(Label11.Text) + 1
            Label11.Refresh()
            Label12.Text = " / "
            Label12.Refresh()
        End If
    End Sub

    ''' <summary>Deletes one item inside sub1's transaction; "" when done, else the message that stops the batch.</summary>
    Private Function subDel(ByVal strA01 As String, ByVal strC01 As String) As String
        ' Errors are returned, not thrown, so sub1 decides to stop the batch. For example the
        ' message reads "A100 Shirt : " followed by the database error text.
        Try
            SqlExecP(AdoConn1, "Delete From TBA011 Where A01=?", strA01)
            Return ""
        Catch ex As Exception
            Return strA01 & " " & strC01 & " : " & ex.Message
        End Try
    End Function

End Class
