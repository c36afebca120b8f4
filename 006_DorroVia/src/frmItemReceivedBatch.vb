''' <summary>
''' 批改 beside the receipt's 廠商發票 (frmItemReceived): the supplier invoice numbers (TBB014.C23) of many receipts at once, as
''' 廠商發票 (frmItemReceivedInv) changes one. 查詢 lists the receipts of a supplier (all when blank) between two dates; on 確定
''' each changed number is checked (fun_ck_廠商單號_發票) and written with the time and user (C27, C29), all or none.
''' </summary>
Public Class frmItemReceivedBatch
    Dim lReturn As Boolean = False
    Dim dt As New DataTable
    Private Sub frmItemReceivedBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        TxtDate1.Text = Format(Now, "yyyy/MM/01") : TxtDate2.Text = Format(Now, "yyyy/MM/dd")
    End Sub

    Private Sub btnQry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQry.Click
        Try
            dt = SqlP_Table(AdoConn1, "select A01,C01,C02,C15,C23 from TBB014 where (?='' or C02=?) and C01 between ? and ? order by A01",
                            TxtC02.Text.Trim, TxtC02.Text.Trim, TxtDate1.Text.Trim, TxtDate2.Text.Trim)
            DataGridView1.DataSource = dt
            For Each c As DataGridViewColumn In DataGridView1.Columns
                c.ReadOnly = c.Name <> "C23" : c.Visible = c.Name <> "C15"
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DataGridView1.EndEdit()
        Dim changed() As DataRow = dt.Rows.Cast(Of DataRow).Where(Function(r) r.RowState = DataRowState.Modified AndAlso Trim(r("C23", DataRowVersion.Original) & "") <> Trim(r("C23") & "")).ToArray
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                For Each r As DataRow In changed
                    Dim msg As String = ""
                    If Not fun_ck_廠商單號_發票(r("A01") & "", r("C02") & "", r("C15") & "", r("C23") & "", msg) Then Throw New Exception(Trim(r("A01") & "") & " " & msg)
                    SqlP_Exec(AdoConn1, "update TBB014 set C23=?,C27=?,C29=? where A01=?", Trim(r("C23") & ""), Now.ToString("yyyy/MM/dd HH:mm:ss"), PubLoginID, r("A01") & "")
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
