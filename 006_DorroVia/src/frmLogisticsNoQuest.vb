''' <summary>
''' A lookup dialog that lists logistics settings from TBA180 with a readable name for each, and
''' lets the user pick one by double-clicking. gHelp loads and shows the rows modally. The
''' double-click handler sets myRS.Position and lReturn before closing. After ShowDialog returns,
''' gHelp reads them and copies the chosen row into aRet. gHelp disposes the form in Finally, so
''' each instance serves a single call.
''' </summary>
Public Class frmLogisticsNoQuest
    Dim lReturn As Boolean = False
    Private aReturn() As String
    Private mydt As New DataTable

    Public Function gHelp(ByRef aRet() As String) As Boolean
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "")

        Dim i As Integer
        Dim strSql As String
        ' On MSSQL the name is built by joins in one query; other database types fetch the raw C02
        ' code here and resolve it row by row further down.
        If PubDBType = "MSSQL" Then '2020.12.16 新加縣市 拿掉 ,rtrim(d.C01) as C04
            ' The inner join compares b.A01, so TBA180 rows with no TBA104 match are dropped
            ' despite the left join.
            strSql = " Select a.A01,a.C03,rtrim(c.C01)+' '+b.C01 as C02 from ((TBA180 a left join TBA104 b on a.C02=b.A02)"
            strSql += " inner join TBA103 c on b.A01=c.A01)"
            strSql += " order by a.A01"
        Else
            strSql = " Select a.A01,a.C03,a.C02 from TBA180 a "
            strSql += " order by a.A01"

        End If

        Try

            mydt.Clear()
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            '關鍵值不可重覆
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

            If PubDBType <> "MSSQL" Then
                ' Runs one query per row and overwrites the C02 code with TBA103.C01, a space,
                ' then TBA104.C01. When no row matches, the code is kept. A query error is raised
                ' into the Catch, which stops the loop.
                For i = 0 To mydt.Rows.Count - 1
                    Dim dt As New DataTable
                    Dim strError As String = ""
                    strSql = " select a.A02,rtrim(b.C01)+' '+a.C01 as C02 from  TBA104 a inner join TBA103 b on a.A01=b.A01"
                    strSql += String.Format(" where a.A02={0}", SqlInsert(mydt.Rows(i)("C02"), False))
                    dt = AdoConn1.GetDataTable(AdoConn1, strSql, strError)
                    If strError.Trim <> "" Then
                        Err.Description = strError
                        Err.Raise(1)
                    End If

                    If dt.Rows.Count > 0 Then mydt(i).Item("C02") = Fun_App10.Trim(dt.Rows(0)("C02"))
                    dt.Clear()
                Next
            End If


            myRS.DataSource = mydt
            myRS.ResetBindings(False)


            ' On an empty result the dialog is never shown; the message is reported through the
            ' Catch and gHelp returns False.
            If myRS.Count > 0 Then
                Me.DataGridView1.Width = Me.Width - 10
                Me.DataGridView1.Height = Me.Height - Me.DataGridView1.Top - 35

                DataGridView1.DataSource = myRS.DataSource
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor

                With DataGridView1
                    .Columns(0).HeaderText = "流水號"
                    .Columns(1).HeaderText = "API設置名稱"
                    .Columns(2).HeaderText = "物流方式"
                    fw_gridhand(DataGridView1)


                    ' A01 is hidden but is still copied back to the caller.
                    .Columns(0).Visible = False
                    .RowHeadersWidth = 25
                    For i = 0 To .Columns.Count - 1
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                        .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Next
                End With

                Me.ShowDialog()
                '成功, 需將回傳的資訊於aRet陣列字串()
                If lReturn Then
                    ' aRet(0) is left untouched and column i goes to aRet(i + 1), so with
                    ' UBound(aRet) = 3 the caller gets aRet(1) = A01, aRet(2) = C03 and aRet(3) =
                    ' C02.
                    For i = 0 To UBound(aRet) - 1
                        aRet(i + 1) = myRS.Current(i) & ""
                    Next
                End If
            Else
                Err.Description = "無資料，可供查詢。"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
            Me.Dispose()
        End Try

        Return lReturn
    End Function

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' A double-click on the header row (RowIndex -1) closes the dialog with lReturn still
        ' False, so the caller gets no selection.
        If DataGridView1.RowCount > 0 Then
            ' *********************<---若雙擊的是Cell, 再發動串RS-->************************ 
            If e.RowIndex >= 0 Then
                myRS.Position = e.RowIndex
                lReturn = True
            End If

            Me.Close()
        End If

    End Sub

    Private Sub frmItemReturnQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        '設定字型大小
        SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        '2014/07/23 win7 64的字型檔案路徑有差
        ms_ttf(Me, "微軟正黑體")
    End Sub

End Class
