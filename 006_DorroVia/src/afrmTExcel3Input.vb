''' <summary>
''' Lets the user keep a list of platform format names, stored in TBA169, under one key passed in
''' through gHelp. Each name also gets a child row in TBA170. gHelp has to run first, because it
''' sets sNO and every query here filters on A01 = sNO. Loading the form, adding a name and deleting
''' a name all call ShowGrid, which reloads the grid from TBA169. Adding inserts a header row plus
''' one default detail row under a new sequential A02, and deleting removes the rows in both tables
''' for the clicked row's A02.
''' </summary>
Public Class afrmTExcel3Input
    ''' <summary>
    ''' Holds the A01 key used by every query on this form; gHelp sets it before the form is shown.
    ''' </summary>
    Dim sNO As String = ""
    ''' <summary>
    ''' The call blocks until the dialog closes and returns True whatever the user did.
    ''' </summary>
    Public Function gHelp(ByVal sNOData As String) As Boolean
        sNO = sNOData
        Me.ShowDialog()
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '關閉程式
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sb As New System.Text.StringBuilder
        Dim sA02 As String
        Try
            ' The check runs before any database access; Err.Raise jumps to the Catch, which shows
            ' Err.Description.
            If TxtC01.Text.Trim = "" Then
                Err.Description = "錯誤!!" & Fun_Days.vbCrLf2 & "【平台格式名稱】必須輸入!!" : Err.Raise(1)
            End If
            sb.Clear()
            sb.AppendLine("select Count(*)")
            sb.AppendLine("from TBA169")
            sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(sNO, False)))
            sb.AppendLine(String.Format("and C01={0}", Fun_Days.SqlInsert(TxtC01.Text, False)))
            ' A name that already exists under the same A01 is rejected; the count comes back as
            ' text and is compared with "0".
            If Fun_Days.Fun_GetData(Fun_Days.AdoConn1, sb.ToString, False) <> "0" Then
                Err.Description = "資料已存在" : Err.Raise(1)
            End If
            sA02 = ""
            sb.Clear()
            sb.AppendLine("select Max(A02) from TBA169")
            sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(sNO, False)))
            sA02 = Fun_Days.AdoConn1.GetData(Fun_Days.AdoConn1, sb.ToString, False)
            ' The next A02 is the largest existing code plus one, padded to five digits: a max of
            ' "00012" gives 12 + 1 = 13, stored as "00013". With no rows the max is empty and the
            ' first code is "00001".
            If sA02 = "" Then
                sA02 = "00001"
            Else
                sA02 = Fun_Days.AddZero(Fun_App.CINT_X(sA02) + 1, 5)
            End If

            sb.Clear()
            sb.AppendLine("insert into TBA169(A01,A02,C01,C02,C03,C04,C05,C06,C07) values (")
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert(sNO, False)))
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert(sA02, False)))
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert(TxtC01.Text, False)))
            sb.AppendLine("'',")
            sb.AppendLine("'',")
            sb.AppendLine("2,")
            sb.AppendLine("'',")
            sb.AppendLine("'',")
            sb.AppendLine("'')")
            Fun_Days.Exec_Sql(Fun_Days.AdoConn1, sb.ToString, 0, True, "")

            ' Clears any TBA170 rows already under the new A02, so the default detail row inserted
            ' next is the only one for this key.
            sb.Clear()
            sb.AppendLine(String.Format("Delete from TBA170 where A01={0} and A02={1}", Fun_Days.SqlInsert(sNO, False), Fun_Days.SqlInsert(sA02, False)))
            Fun_Days.Exec_Sql(Fun_Days.AdoConn1, sb.ToString, 0, True, "")

            sb.Clear()
            sb.AppendLine("insert into TBA170(A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08) values (")
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert(sNO, False)))
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert(sA02, False)))
            sb.AppendLine("1,")
            sb.AppendLine("'Y',")
            sb.AppendLine("'sA',")
            sb.AppendLine(String.Format("{0},", Fun_Days.SqlInsert("物流單號", False)))
            sb.AppendLine("'',")
            sb.AppendLine("0,")
            sb.AppendLine("'',")
            sb.AppendLine("'',")
            sb.AppendLine("0)")
            Fun_Days.Exec_Sql(Fun_Days.AdoConn1, sb.ToString, 0, True, "")

            ' The grid is reloaded before the last row is selected so the row just inserted is
            ' included; the name box is then emptied for the next entry.
            Call ShowGrid()
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
            TxtC01.Text = ""
        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub frmtrack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon() '產生icon
        Call SetFontSize(Me)
        ' A bracketed form name is prefixed only when the title contains the name and titletype is
        ' true; otherwise the prefix is empty.
        If InStr(Me.Text, Me.Name) <> 0 Then
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        End If

        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        TxtC01.BackColor = UnLockColor

        Call ShowGrid()
    End Sub


    Private Sub ShowGrid()
        Dim dt As New DataTable
        Dim sb As New System.Text.StringBuilder
        sb.Clear()
        ' The constant 'DL' fills column 0, which acts as the delete link. A02 is loaded into
        ' column 1 because DLClick reads the key from there.
        sb.AppendLine("select 'DL' as DL,A02,C01")
        sb.AppendLine("from TBA169")
        sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(sNO, False)))

        ' Reuses the shared command and adapter of AdoConn1 instead of creating new ones.
        AdoConn1.objCmd.CommandText = sb.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)
        DataGridView1.DataSource = dt
        With DataGridView1
            .Width = Me.Width - 10
            .Height = Me.Height - DataGridView1.Top - 35
            .DataSource = dt
            .Columns(0).HeaderText = fw("刪")
            .Columns(1).HeaderText = fw("匯入代碼")
            .Columns(2).HeaderText = fw("平台格式名稱")
            Call fw_gridhand(DataGridView1)

            ' Column 1 is hidden from view but must stay in the grid, since deletion reads A02
            ' from it.
            .Columns(1).Visible = False

            .Columns(0).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells

            For B As Integer = 0 To .ColumnCount - 1
                .Columns(B).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        dt.Dispose()
    End Sub

    Private Sub DLClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 5 gets past this guard but has no Case below, so only column 0 triggers a delete.
        If e.ColumnIndex <> 0 And e.ColumnIndex <> 5 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub

        Dim sb As New System.Text.StringBuilder
        Select Case e.ColumnIndex
            Case 0
                Try

                    ' Answering No leaves both tables untouched.
                    If MsgBox_fw("確定要刪除?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    sb.Clear()
                    sb.AppendLine("Delete From TBA169")
                    sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(sNO, False)))
                    ' The key comes from the hidden column of the clicked row (e.RowIndex), not
                    ' from the current cell.
                    sb.AppendLine(String.Format("and A02={0}", Fun_Days.SqlInsert(DataGridView1.Rows(e.RowIndex).Cells(1).Value, False)))
                    Exec_Sql(AdoConn1, sb.ToString, 0, True, "")

                    ' Removes the detail rows for the same A01 and A02, matching the header and
                    ' detail pair that Button1 inserts.
                    sb.Clear()
                    sb.AppendLine("Delete From TBA170")
                    sb.AppendLine(String.Format("where A01={0}", Fun_Days.SqlInsert(sNO, False)))
                    sb.AppendLine(String.Format("and A02={0}", Fun_Days.SqlInsert(DataGridView1.Rows(e.RowIndex).Cells(1).Value, False)))
                    Exec_Sql(AdoConn1, sb.ToString, 0, True, "")
                    Call ShowGrid()
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
        End Select
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
    End Sub

End Class
