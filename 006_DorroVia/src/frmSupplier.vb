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
        Return MyBase.gHelp(a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11)
    End Function

    ''' <summary>As gHelp (frmPickList); a2 also gets the code of the supplier picked, or added in the list and saved
    ''' (新增廠商 of frmSupplierQuest reads it there).</summary>
    Public Shadows Function gHelp(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing) As Boolean
        gHelp = MyBase.gHelp(a1)
        If gHelp Then a2 = a1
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

    ''' <summary>存檔: the suppliers edited in the list are written back to TBA006, each changed column by the supplier's code;
    ''' a supplier added in the list gets the next code and is in use (C19 A), as the import adds them. A name is required.</summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        DataGridView1.EndEdit()
        Dim dt As DataTable = TryCast(DataGridView1.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        Dim rows As List(Of DataRow) = dt.Rows.Cast(Of DataRow).Where(Function(x) x.RowState = DataRowState.Modified OrElse x.RowState = DataRowState.Added).ToList()
        If rows.Any(Function(x) Trim(x("C01") & "") = "") Then MsgBox_fw("廠商名稱不可空白。", MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            For Each r As DataRow In rows
                If r.RowState = DataRowState.Added Then
                    If Trim(r("A01") & "") = "" Then r("A01") = frmSupplierInput.NextSupplierCode()
                    If Trim(r("C19") & "") = "" Then r("C19") = "A"
                    Dim added As List(Of String) = (From c As DataColumn In dt.Columns Where Not IsDBNull(r(c)) Select c.ColumnName).ToList()
                    SqlExecP(AdoConn1, "insert into TBA006 (" & String.Join(",", added) & ") values (" & String.Join(",", added.Select(Function(c) "?")) & ")", added.Select(Function(c) r(c)).ToArray())
                    Continue For
                End If
                Dim cols As List(Of String) = (From c As DataColumn In dt.Columns Where c.ColumnName <> "A01" AndAlso Not r(c).Equals(r(c, DataRowVersion.Original)) Select c.ColumnName).ToList()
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
