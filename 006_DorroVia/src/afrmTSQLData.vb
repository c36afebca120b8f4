' A modal picker that lists saved name-and-SQL entries from table TBA127 and lets the user choose
' or delete one. gHelp shows the form as a dialog and, once it closes, hands back the chosen name
' and SQL through its ByRef arguments, returning leOK as the success flag. On load, ShowGrid fills
' mydt2 and binds it to the grid. A click in column 0 deletes that entry by its name and reloads
' the grid; a click in column 1 stores the entry, sets leOK and closes the form.
Imports System.Drawing.Imaging
Imports EZTSlogic.ClassDB
Public Class afrmTSQLData
    ''' <summary>
    ''' mydt2 is the grid's data source; ShowGrid clears and refills it on each call, so the rows
    ''' match the table after a delete.
    ''' </summary>
    Dim mydt2 As New DataTable, load_pic_x As Int32 = 0
    Private Const ColDL As Integer = 0
    Private Const ColC01 As Integer = 1
    Private Const ColC02 As Integer = 2
    ''' <summary>
    ''' These are set only by a pick in column 1, so closing any other way leaves the ByRef strings
    ''' empty and gHelp returns False.
    ''' </summary>
    Dim DataName As String = "", DataSql As String = "", leOK As Boolean = False
    ''' <summary>
    ''' If ShowDialog throws, the ByRef arguments keep their incoming values and the result is
    ''' False.
    ''' </summary>
    Public Function gHelp(ByRef ColName As String, ByRef ColSql As String) As Boolean
        Try
            ShowDialog()
            ColName = DataName
            ColSql = DataSql

        Catch ex As Exception
            Return False
        End Try
        Return leOK
    End Function
    Private Sub frmtrack_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon()
        SetFontSize(Me)
        ' The bracketed form name is prefixed only when titletype is true and the title already
        ' contains the form name.
        If InStr(Me.Text, Me.Name) <> 0 Then
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        End If
        ShowGrid()
    End Sub
    Private Sub ShowGrid()
        Dim ss As String = ""
        Dim gridndex As Int16 = 0 'GridView顯示資料編號
        Dim ss1 As String = ""

        ' The constant 'DL' fills column 0 as the delete cell; C01 is the display name and C02 the
        ' stored SQL, which is hidden below.
        ss1 = "select 'DL' as G1D,C01,C02 "
        ss1 = ss1 & " from TBA127 "
        ss1 = ss1 & " order by A01"
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = ss1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        If mydt2.Rows.Count > 0 Then
            DataGridView1.DataSource = mydt2
            DataGridView1.ReadOnly = False
            With DataGridView1
                .RowHeadersWidth = 25
                ' Header text and fw_gridhand are applied only while the grid's Tag is empty.
                If .Tag = "" Then
                    .Columns(0).HeaderText = "刪除"
                    .Columns(1).HeaderText = "名稱"
                    .Columns(2).HeaderText = "SQL"
                    fw_gridhand(DataGridView1)
                End If
                .Columns(2).Visible = False

                .RowHeadersWidth = 25
                Dim colcount As Int16 = Int(DataGridView1.Width / 7)
                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                For gridndex = 0 To .ColumnCount - 1 Step 1
                    .Columns(gridndex).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        Else
            ' An empty table closes the form at once, so gHelp returns False.
            MsgBox_fw("無相關資料")
            Me.Close()
            Exit Sub
        End If

    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim mycol As Int32 = e.RowIndex

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

    End Sub
    Private Sub DataGridView1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave

    End Sub

    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
    End Sub

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim mycol As Int32 = e.RowIndex
    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress

    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        ' A sole row with a blank name is treated as no data and ignores clicks.
        If mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(1).ToString.Trim = "" Then Exit Sub
        Dim ss As String = ""
        Select Case e.ColumnIndex
            Case 0  '刪除
                ' Deletion needs confirmation; any answer other than OK leaves the table
                ' untouched.
                Dim Result_Str As String = MsgBox_fw(LanguageText("1219") & strNewLine & mydt2.Rows(DataGridView1.CurrentRow.Index)(1) & "，", MsgBoxStyle.OkCancel)
                If Result_Str <> vbOK Then Exit Sub
                ss = " Delete from TBA127 "
                ' Single quotes are doubled so the name stays one SQL literal; every row with that
                ' C01 value is removed.
                ss += " where C01='" + Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value).Replace("'", "''") + "' "
                If Exec_Sql(AdoConn1, ss, 0, True, "") = False Then
                    MsgBox_fw("刪除失敗")
                    Exit Sub
                End If
                ShowGrid()
            Case 1  '選擇
                DataName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
                ' Stored SQL keeps "|_|" in place of single quotes, so where X=|_|A|_| comes back
                ' as where X='A'.
                DataSql = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString.Replace("|_|", "'")
                leOK = True
                Me.Close()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Disposing on close means each instance can be shown only once.
    ''' </summary>
    Private Sub frmUseItem_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


End Class
