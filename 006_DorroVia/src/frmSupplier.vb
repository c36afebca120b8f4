Public Class frmSupplier

    Private Sub frmSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("廠商資料")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ' Opened without gHelp (the supplier links and the purchasing hub), it lists every supplier.
        If DataGridView1.DataSource Is Nothing Then ShowData("")
    End Sub

    ''' <summary>As gHelp (frmPickList).</summary>
    Public Function gHelp_Show(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        Return gHelp(a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11)
    End Function

    Protected Overrides Sub ShowData(ByVal strA01 As String)
        Try
            Dim mydt As New DataTable
            With AdoConn1.objCmd
                .CommandText = "select * from TBA006 where (?='' or A01=?) order by A01"
                .Parameters.Clear()
                .Parameters.AddWithValue("p1", strA01)
                .Parameters.AddWithValue("p2", strA01)
            End With
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
            DataGridView1.Columns("A01").ReadOnly = True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            AdoConn1.objCmd.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>存檔: the suppliers edited in the list are written back to TBA006, each changed column by the supplier's code.</summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        DataGridView1.EndEdit()
        Dim dt As DataTable = TryCast(DataGridView1.DataSource, DataTable)
        Dim changed As DataTable = If(dt Is Nothing, Nothing, dt.GetChanges(DataRowState.Modified))
        If changed Is Nothing Then Exit Sub
        Try
            For Each r As DataRow In changed.Rows
                Dim cols As List(Of String) = (From c As DataColumn In changed.Columns Where c.ColumnName <> "A01" AndAlso Not r(c).Equals(r(c, DataRowVersion.Original)) Select c.ColumnName).ToList()
                If cols.Count = 0 Then Continue For
                Dim vals As List(Of Object) = cols.Select(Function(c) r(c)).ToList()
                vals.Add(r("A01"))
                SqlExecP(AdoConn1, "update TBA006 set " & String.Join(",", cols.Select(Function(c) c & "=?")) & " where A01=?", vals.ToArray())
            Next
            dt.AcceptChanges()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim f As New frmSupplierInput
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        ShowData("")
    End Sub
End Class
