' Lets a user's set of A02 codes in table TBA002WH be viewed, added and removed through a modal
' dialog. gHelp stores the user key and a protected code in form fields before calling ShowDialog,
' so Load, ShowGrid and both click handlers depend on it being the entry point. Adding first
' counts rows for the pair and stops if any exist, then inserts. Deleting refuses the row whose
' code matches the protected value, and every successful change reloads the grid through ShowGrid.
Imports System.Text

Public Class frmUserWH
    ''' <summary>
    ''' sU and sW stay empty until gHelp assigns them, and every query below filters on sU.
    ''' </summary>
    Dim sU As String = ""
    Dim sW As String = ""
    ''' <summary>
    ''' Blocks until the dialog closes and returns True however it was closed.
    ''' </summary>
    Public Function gHelp(ByVal sUser As String, ByVal sWH As String) As Boolean
        sU = sUser
        sW = sWH
        ShowDialog()
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cmdTmp As New System.Text.StringBuilder
        Try
            cmdTmp.Clear()
            cmdTmp.AppendLine("select Count(*)")
            cmdTmp.AppendLine("from TBA002WH")
            cmdTmp.AppendLine(String.Format("where A01={0}", SqlInsert(sU, False)))
            cmdTmp.AppendLine(String.Format("and A02={0}", SqlInsert(ComboA02.SelectedValue, False)))
            ' Fun_GetData returns the count as text, so any value other than "0" raises an error,
            ' which the Catch passes to ShowMsg, and the insert is skipped.
            If Fun_GetData(AdoConn1, cmdTmp.ToString, False) <> "0" Then
                Err.Description = "資料已存在"
                Err.Raise(1)
            End If
            cmdTmp.Clear()
            ' The insert is positional, so the values must follow the table's column order; three
            ' empty strings and two zeros fill the columns after A02.
            cmdTmp.AppendLine("insert into TBA002WH values (")
            cmdTmp.AppendLine(String.Format("{0},", SqlInsert(sU, False)))
            cmdTmp.AppendLine(String.Format("{0},", SqlInsert(ComboA02.SelectedValue, False)))
            cmdTmp.AppendLine("'',")
            cmdTmp.AppendLine("'',")
            cmdTmp.AppendLine("'',")
            cmdTmp.AppendLine("0,")
            cmdTmp.AppendLine("0)")
            Exec_Sql(AdoConn1, cmdTmp.ToString, 0, True, "")
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub frmUserWH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If InStr(Me.Text, Me.Name) <> 0 Then Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        ComboA02.BackColor = UnLockColor
        ComboLists(ComboA02, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Index 0 makes the first listed code the default and requires ComboLists to have added at
        ' least one item.
        ComboA02.SelectedIndex = 0
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Dim oDs As New DataTable
        Dim cmdTmp As New System.Text.StringBuilder
        cmdTmp.Clear()
        ' The constant 'DL' column becomes column 0, which DLClick treats as the delete column;
        ' the inner join hides codes without a matching TBA106 row.
        cmdTmp.AppendLine("select 'DL' as DL,rtrim(A02) as A02,b.C01 as A02N")
        cmdTmp.AppendLine("from (TBA002WH as a")
        cmdTmp.AppendLine("inner join TBA106 as b")
        cmdTmp.AppendLine("on a.A02=b.A01)")
        cmdTmp.AppendLine(String.Format("where a.A01={0}", SqlInsert(sU, False)))
        ' Reuses the shared command and adapter on AdoConn1, replacing whatever command text they
        ' held.
        AdoConn1.objCmd.CommandText = cmdTmp.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(oDs)
        DataGridView1.DataSource = oDs

        With DataGridView1
            .RowHeadersWidth = 25
            .DataSource = oDs
            .Columns(0).HeaderText = fw("刪")
            .Columns(1).HeaderText = fw("據點代號")
            .Columns(2).HeaderText = fw("據點名稱")
            fw_gridhand(DataGridView1)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Dim i As Integer
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        oDs.Dispose()
    End Sub

    Private Sub DLClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles DataGridView1.CellContentClick
        ' Acts only on column 0 of a data row, since e.RowIndex is -1 for a header click.
        If e.ColumnIndex = 0 AndAlso DataGridView1.RowCount > 0 AndAlso _
        DataGridView1.CurrentCell.RowIndex >= 0 AndAlso e.RowIndex <> -1 Then
            If MsgBox_fw("確定要刪除?", MsgBoxStyle.YesNo, "") = vbNo Then Exit Sub
            Dim cmdTmp As New System.Text.StringBuilder
            Select Case e.ColumnIndex()
                Case 0
                    Try
                        ' Both sides are trimmed, so a stored code "A1 " still matches a protected
                        ' value of "A1"; the raised description is then shown by the Catch.
                        If sW.Trim = DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString.Trim Then
                            Err.Description = "為設定的鎖定據點，不可刪除"
                            Err.Raise(1)
                        End If
                        cmdTmp.Clear()
                        cmdTmp.AppendLine("Delete from TBA002WH")
                        cmdTmp.AppendLine(String.Format("where A01={0}", SqlInsert(sU, False)))
                        ' The code comes from grid column 1, which ShowGrid already right-trims.
                        cmdTmp.AppendLine(String.Format("and A02={0}", SqlInsert(DataGridView1.Rows(e.RowIndex).Cells(1).Value, False)))
                        Exec_Sql(AdoConn1, cmdTmp.ToString, 0, True, "")
                        ShowGrid()
                    Catch ex As Exception
                        MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                    End Try
            End Select
        End If
    End Sub
End Class
