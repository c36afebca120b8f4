''' <summary>新增 / 編輯 the export formats of one source (afrmTExcel1's myA01, in TxtC01): their rows of TBA132 (A02 code, C01 name,
''' C02 the Excel template in the Image folder) in DataGridView1; 範本 (ButtonFile) copies a chosen workbook into the Image folder as the
''' current format's template; 確定 saves the grid (a format deleted takes its field settings, TBA133 and TBA134, with it).</summary>
Public Class afrmTExcel1Input
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' The DataRowState of each row tells ButtonOK which statement to run.
    ''' </summary>
    Dim mydt As New DataTable

    Private Sub afrmTExcel1Input_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cA01 As String) As Boolean
        TxtC01.Text = cA01
        Try
            ' A02 is trimmed so that its codes compare equal to the trimmed codes written back.
            ' Making A02 the primary key means the DataTable rejects a duplicate code.
            mydt = SqlP_Table(AdoConn1, "select rtrim(A02) as A02,C01,C02 from TBA132 where A01=? order by A02", cA01)
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A02")}
            DataGridView1.DataSource = mydt
            Dim head() As String = {"代號", "名稱", "範本檔"}
            ' The headers follow the select's column order: A02, C01, C02.
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Columns(i).HeaderText = fw(head(i))
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFile.Click
        If DataGridView1.CurrentRow Is Nothing OrElse DataGridView1.CurrentRow.IsNewRow Then Exit Sub
        Using d As New OpenFileDialog With {.Filter = "Excel|*.xls;*.xlsx"}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                IO.Directory.CreateDirectory(IO.Path.Combine(Apppath, "Image"))
                IO.File.Copy(d.FileName, IO.Path.Combine(Apppath, "Image", IO.Path.GetFileName(d.FileName)), True)
                ' Only the file name is kept. A template of the same name in the Image folder is
                ' overwritten.
                DataGridView1.CurrentRow.Cells("C02").Value = IO.Path.GetFileName(d.FileName)
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "")
            End Try
        End Using
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim a01 As String = TxtC01.Text
        Try
            DataGridView1.EndEdit()
            For Each r As DataRow In mydt.Rows
                Select Case r.RowState
                    Case DataRowState.Added
                        ' Added rows with a blank code are skipped and never saved.
                        If Trim(r("A02") & "") = "" Then Continue For
                        SqlP_Exec(AdoConn1, "insert into TBA132 (A01,A02,C01,C02,C03,C04,C05,C06,C07) values (?,?,?,?,'',1,'A','','')", a01, Trim(r("A02") & ""), r("C01") & "", Trim(r("C02") & ""))
                    Case DataRowState.Modified
                        ' The where uses the original A02 so the stored row is found. Only C01 and
                        ' C02 are written.
                        SqlP_Exec(AdoConn1, "update TBA132 set C01=?,C02=? where A01=? and A02=?", r("C01") & "", Trim(r("C02") & ""), a01, r("A02", DataRowVersion.Original) & "")
                    Case DataRowState.Deleted
                        ' The field settings in TBA134 and TBA133 are deleted before the format
                        ' row in TBA132.
                        For Each tb As String In {"TBA134", "TBA133", "TBA132"}
                            SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=? and A02=?", a01, r("A02", DataRowVersion.Original) & "")
                        Next
                End Select
            Next
            ' This is reached only after every row's statement has run. On an exception the
            ' message is shown and the dialog stays open.
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub
End Class
