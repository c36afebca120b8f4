''' <summary>
''' Bank list with two roles that share mydt. Opened directly, Load fills an editable grid from
''' TBA166, and 存檔 writes the grid's added, changed and deleted rows back. Called through gHelp, the
''' grid is filled with every column before the form shows, so Load skips the upkeep setup. A
''' double-click then sets lReturn and returns that row.
''' </summary>
Public Class frmBank
    ''' <summary>
    ''' Becomes True only through a row double-click; gHelp returns it.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Private Sub frmBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ' Opened on its own (the 銀行 links of the payment screens, which reload TBA166 afterwards) it is the bank upkeep.
        If mydt.Columns.Count = 0 Then
            Try
                pub_QuestFill(mydt, DataGridView1, "select A01,C01,C02,C04,C06,C10 from TBA166 order by A01")
                ' With A01 as key, the table rejects a second grid row with the same bank code
                ' before it can reach 存檔.
                mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
                DataGridView1.ReadOnly = False : DataGridView1.AllowUserToAddRows = True : DataGridView1.AllowUserToDeleteRows = True
                Dim head() As String = {"銀行代號", "銀行名稱", "帳號", "會計科目", "據點", "停用"}
                ' The six headers match the six selected columns, in order.
                For i As Integer = 0 To DataGridView1.ColumnCount - 1
                    DataGridView1.Columns(i).HeaderText = head(i)
                Next
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "")
            End Try
        End If
    End Sub

    ''' <summary>存檔: the banks added, changed and deleted in the grid go into TBA166 (C10 not blank: no longer offered; C13, the balance, starts at 0).</summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Ends any cell still in edit so its value reaches mydt before the row states are
            ' read.
            DataGridView1.EndEdit()
            For Each r As DataRow In mydt.Rows
                Select Case r.RowState
                    Case DataRowState.Added
                        SqlP_Exec(AdoConn1, "insert into TBA166 (A01,C01,C02,C04,C06,C10,C13) values (?,?,?,?,?,?,0)", Trim(r("A01") & ""), Trim(r("C01") & ""), Trim(r("C02") & ""), Trim(r("C04") & ""), Trim(r("C06") & ""), Trim(r("C10") & ""))
                    Case DataRowState.Modified
                        ' The where clause uses the original A01, so a row whose code was edited
                        ' in the grid is still found.
                        SqlP_Exec(AdoConn1, "update TBA166 set A01=?,C01=?,C02=?,C04=?,C06=?,C10=? where A01=?", Trim(r("A01") & ""), Trim(r("C01") & ""), Trim(r("C02") & ""), Trim(r("C04") & ""), Trim(r("C06") & ""), Trim(r("C10") & ""), r("A01", DataRowVersion.Original) & "")
                    Case DataRowState.Deleted
                        ' A deleted row's values can only be read through its Original version.
                        SqlP_Exec(AdoConn1, "delete from TBA166 where A01=?", r("A01", DataRowVersion.Original) & "")
                End Select
            Next
            ' Clearing the row states after the writes keeps the next 存檔 from sending the same
            ' changes again.
            mydt.AcceptChanges()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Public Function gHelp(ByRef aRet() As String) As Boolean
        Text = fw("銀行")
        Try
            pub_QuestFill(mydt, DataGridView1, "select * from TBA166 order by A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        ShowDialog()
        ' aRet is filled only after a double-click; closing the form any other way returns False.
        If lReturn Then pub_QuestRow(DataGridView1, aRet)
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A RowIndex of -1 is the header row and does not choose anything.
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub
End Class
