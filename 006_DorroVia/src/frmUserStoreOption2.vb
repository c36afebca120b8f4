''' <summary>
''' Lets the current user choose which stores they are linked to and saves that choice. On load,
''' every store from TBA106 is left-joined with the user's TBA002WH rows into mydt, and a "V" marker
''' column is bound to the grid. Clicking a grid row toggles its marker and row colour in mydt. The
''' confirm button replaces all of the user's TBA002WH rows with one row per marked store, then
''' closes the form.
''' </summary>
Public Class frmUserStoreOption2
    ''' <summary>
    ''' One row per store with its bC01 marker, either "V" or empty. It is filled on load, edited by
    ''' clicks and read on save, and grid rows are matched to it by index.
    ''' </summary>
    Dim mydt As New DataTable


    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicking a header gives a RowIndex of -1, so the third check keeps header clicks from
        ' reaching mydt.
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        If mydt.Rows.Count <= 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If mydt.Rows(e.RowIndex).Item("bC01") = "V" Then
            mydt.Rows(e.RowIndex).Item("bC01") = ""
            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridUnSelectColor
            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
        Else
            mydt.Rows(e.RowIndex).Item("bC01") = "V"
            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridSelectColor
            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridSelectColor
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Int16 = 0
        Dim sqlstr As String = ""

        mydt.DefaultView.RowFilter = ""

        ' Deleting first and then inserting only the marked rows means an unmarked store simply
        ' ends up with no TBA002WH row. For example, with stores S1 (marked) and S2 (unmarked),
        ' one insert is run, for S1 only.
        sqlstr = "delete TBA002WH where A01='" & Replace(strUserName, "'", "''") & "' "
        Exec_Sql(AdoConn1, sqlstr, 0, True, "")
        For i = 0 To mydt.Rows.Count - 1
            If mydt.Rows(i).Item("bC01") = "V" Then
                sqlstr = "insert into TBA002WH values( "
                sqlstr = sqlstr & "'" & Replace(strUserName, "'", "''") & "', "
                sqlstr = sqlstr & "'" & Replace(mydt.Rows(i).Item("A01").ToString(), "'", "''") & "', "
                ' This value is always "V" at this point, so the stored C01 is "V"; the last four
                ' columns get empty strings and zeros.
                sqlstr = sqlstr & "'" & mydt.Rows(i).Item("bC01") & "', "
                sqlstr = sqlstr & "'', "
                sqlstr = sqlstr & "'', "
                sqlstr = sqlstr & "0, "
                sqlstr = sqlstr & "0) "
                Exec_Sql(AdoConn1, sqlstr, 0, True, "")
            End If
        Next i

        Call MsgBox_fw("設定完成", MsgBoxStyle.OkOnly, "")
        Me.Close()
    End Sub

    Private Sub frmUserStoreOption2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text

        SetFontSize(Me)
        Try
            TL.Text = TL.Text & strUserName

            Dim sqlstr As String

            sqlstr = "select isnull(b.C01,'') as bC01,a.A01,a.C01 "
            ' The left join keeps every store, and isnull turns a missing link into an empty bC01
            ' so the store shows as unmarked.
            sqlstr = sqlstr & " from (TBA106 as a left join TBA002WH as b  on a.A01=b.A02 and b.A01='" & Replace(strUserName, "'", "''") & "') "


            mydt.Clear()
            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            Call AdoConn1.objAdapt.Fill(mydt)

            ' Raising an error here jumps to the empty Catch, which skips all grid setup.
            If mydt.Rows.Count <= 0 Then
                Err.Description = "無任何資料!!可供選擇!!"
                Err.Raise(1)
            End If
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

            With DataGridView1
                Dim i As Int16
                Dim j As Integer

                .Width = Me.Width - 40
                .Height = Me.Height - DataGridView1.Top - 35

                .DataSource = mydt


                ' For example, a 600-pixel grid gives i = 200, which makes column 0 80 pixels wide
                ' and column 2 240 pixels wide.
                i = Int(DataGridView1.Width / 3)

                If .Tag = "" Then
                    .Columns(0).HeaderText = "銷定據點"
                    .Columns(1).HeaderText = "據點代號"
                    .Columns(2).HeaderText = "據點名稱"

                    fw_gridhand(DataGridView1)
                End If


                .Columns(0).Width = i * 0.4
                .Columns(1).Visible = False
                .Columns(2).Width = i * 1.2

                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Turning off sorting keeps grid row order the same as mydt, which the index
                ' lookups in CellClick and in the loop below depend on.
                For j = 0 To .ColumnCount - 1
                    .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                Next j

                For j = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(j).Item("bC01") = "V" Then
                        .Rows(j).DefaultCellStyle.ForeColor = GridSelectColor
                        .Rows(j).DefaultCellStyle.SelectionForeColor = GridSelectColor
                    End If
                Next j

            End With
        Catch ex As Exception
        End Try

        Call ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmUserStoreOption2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form is disposed as soon as it closes, so each use needs a new instance.
        Me.Dispose()
    End Sub
End Class
