''' <summary>
''' 配對折扣管理: the paired sets that a sale forms (TBA011PrTyX: A01 set, C01 name) and their members (TBA011PrX: A02 code,
''' A03 D service or B item, C04 quantity, C03 B a set price in C01 or A a % of the list price in C01), as the sales screens
''' read them; sets and members are added, changed and deleted in the grids and written by 存檔.
''' </summary>
Public Class frmItemSet
    Private dtSets As New DataTable, dtMembers As New DataTable

    Private Sub frmItemSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Try
            dtSets = SqlTableP(AdoConn1, "select A01,C01 from TBA011PrTyX order by A01")
            dtMembers = SqlTableP(AdoConn1, "select A01,A02,A03,C04,C03,C01 from TBA011PrX order by A01,A03,A02")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Exit Sub
        End Try
        For Each c As DataColumn In dtSets.Columns.Cast(Of DataColumn).Concat(dtMembers.Columns.Cast(Of DataColumn))
            c.ReadOnly = False
        Next
        GridSets.DataSource = dtSets
        GridMembers.DataSource = dtMembers.DefaultView
        AddHandler dtMembers.TableNewRow, Sub(s, a) a.Row("A01") = pri_CurrentSet()
        GridMembers.Columns("A01").Visible = False
        GridSets_SelectionChanged(GridSets, EventArgs.Empty)
    End Sub

    Private Function pri_CurrentSet() As String
        If GridSets.CurrentRow Is Nothing OrElse GridSets.CurrentRow.IsNewRow Then Return ""
        Return Trim(GridSets.CurrentRow.Cells("A01").Value & "")
    End Function

    ''' <summary>The members of the set on the current row.</summary>
    Private Sub GridSets_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridSets.SelectionChanged
        If dtMembers.Columns.Contains("A01") Then dtMembers.DefaultView.RowFilter = "A01=" & SqlInsert(pri_CurrentSet(), False)
    End Sub

    ''' <summary>存檔: each set is written with its members (all of a set's members rewritten); a set deleted loses its members too.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        GridSets.EndEdit() : GridMembers.EndEdit()
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each r As DataRow In dtSets.Rows
                Dim id As String = If(r.RowState = DataRowState.Deleted, Trim(r("A01", DataRowVersion.Original) & ""), Trim(r("A01") & ""))
                If id = "" Then Continue For
                SqlExecP(AdoConn1, "delete from TBA011PrX where A01=?", id)
                If r.RowState = DataRowState.Deleted Then SqlExecP(AdoConn1, "delete from TBA011PrTyX where A01=?", id) : Continue For
                If SqlExecP(AdoConn1, "update TBA011PrTyX set C01=? where A01=?", r("C01") & "", id) = 0 Then SqlExecP(AdoConn1, "insert into TBA011PrTyX (A01,C01) values (?,?)", id, r("C01") & "")
                For Each m As DataRow In dtMembers.Select("A01=" & SqlInsert(id, False))
                    If Trim(m("A02") & "") = "" Then Continue For
                    SqlExecP(AdoConn1, "insert into TBA011PrX (A01,A02,A03,C01,C03,C04) values (?,?,?,?,?,?)", id, Trim(m("A02") & ""), If(Trim(m("A03") & "") = "D", "D", "B"),
                             CDBL_X(m("C01")), If(Trim(m("C03") & "") = "B", "B", "A"), Math.Max(1, CDBL_X(m("C04"))))
                Next
            Next
            AdoConn1.objCmd.Transaction.Commit()
            dtSets.AcceptChanges() : dtMembers.AcceptChanges()
            MsgBox_fw("存檔完畢", MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
