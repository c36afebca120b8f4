Public Class prnInvoiceInput

    Private Sub prnInvoiceInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("發票匯入")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>The invoice number tracks (TBB114) that 列印發票號碼 of the invoice report numbers its rows from, one a row: C01 the
    ''' track's letters, C02 its first and C03 its last number, C05 the numbers to skip (comma-separated), C09 1 when it is used,
    ''' C10 the order the tracks are used in. They are keyed in the list.</summary>
    Protected Overrides Sub ShowData(ByVal strA01 As String)
        DataGridView1.ReadOnly = False : DataGridView1.AllowUserToAddRows = True
        Try
            DataGridView1.DataSource = SqlTableP(AdoConn1, "select * from TBB114 order by C10,A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>確定 saves the tracks as listed (numbered A01 1, 2 ... in the list's order).</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Dim dt As DataTable = TryCast(DataGridView1.DataSource, DataTable)
        If dt Is Nothing Then Return False
        Dim cols As List(Of String) = (From c As DataColumn In dt.Columns Where c.ColumnName <> "A01" Select c.ColumnName).ToList
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            SqlExecP(AdoConn1, "delete from TBB114")
            Dim n As Integer = 0
            For Each r As DataRow In dt.Select("", "", DataViewRowState.CurrentRows)
                If Trim(r("C01") & "") = "" Then Continue For
                n += 1
                SqlExecP(AdoConn1, "insert into TBB114 (A01," & String.Join(",", cols) & ") values (?" & String.Concat(cols.Select(Function(c) ",?")) & ")",
                         {CObj(n)}.Concat(cols.Select(Function(c) If(IsDBNull(r(c)) OrElse Trim(r(c) & "") = "", Nothing, r(c)))).ToArray)
            Next
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            If AdoConn1.objCmd.Transaction IsNot Nothing Then AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

End Class
