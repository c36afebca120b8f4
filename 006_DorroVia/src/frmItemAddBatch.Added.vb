' Loads the items matching the filters into mydt for the grid, then writes each ticked row's
' editable columns back to TBA011 with one parameterised update per item. The tick column CK is
' read through a temporary RowFilter and copied out to its own table. The filter is cleared
' straight away, so the grid keeps showing all rows. After commit or rollback, ShowGrid(P1)
' reloads the grid on the row that the calling button saved in P1.
Partial Public Class frmItemAddBatch
    Private Const vbKeyF8 As Integer = Keys.F8

    ''' <summary>Fills the grid from the filters and puts it on row pos.</summary>
    Private Sub ShowGrid(ByVal pos As Integer)
        mydt = pri_ItemBatchTable(TxtC01.Text, ComboC04.SelectedValue & "", TxtC02.Text, TxtC30.Text, ComboC137.SelectedValue & "" = "B")
        DataGridView4.AutoGenerateColumns = False
        DataGridView4.DataSource = mydt
        ' A position outside the reloaded rows (for example P1 = 5 when only 3 items match now)
        ' leaves the current cell wherever binding put it.
        If pos >= 0 AndAlso pos < DataGridView4.RowCount Then DataGridView4.CurrentCell = DataGridView4.Rows(pos).Cells(1)
    End Sub

    ''' <summary>Writes the grid's fields of every ticked item back to TBA011, all in one transaction; the 失效 box ("1") as C27 "Y", else "".</summary>
    Private Sub sub2()
        Dim cols() As String = {"C01", "C04", "C07", "C58", "C30", "C09", "C05", "C06", "C34", "C48", "C59", "C27", "C56", "C37", "C36", "C38"}
        mydt.DefaultView.RowFilter = "CK=1"
        Dim dt As DataTable = mydt.DefaultView.ToTable
        mydt.DefaultView.RowFilter = ""
        If dt.Rows.Count = 0 Then MsgBox_fw(fw("沒有選取任何資料。")) : Exit Sub
        ProgressBar1.Maximum = dt.Rows.Count : ProgressBar1.Minimum = 0 : ProgressBar1.Value = 0
        Label14.Text = dt.Rows.Count : Label11.Text = "0" : Panel2.Visible = True : Panel2.Refresh()
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each r As DataRow In dt.Rows
                BP1(1)
                Dim v As New List(Of Object)
                For Each c As String In cols : v.Add(If(c = "C27", If(r(c) & "" = "1", "Y", ""), r(c))) : Next
                v.Add(r("A01").ToString.Trim)
                ' String.Join builds the SET list from cols: for {"C01","C04"} it gives "update
                ' TBA011 set C01=?,C04=? where A01=?". The values in v follow the same order, with
                ' A01 added last for the WHERE.
                SqlExecP(AdoConn1, "update TBA011 set " & String.Join("=?,", cols) & "=? where A01=?", v.ToArray)
            Next
            If PuC41 = "Y" Then funLog("H", "", 0, 0, fw("E|整批修改") & dt.Rows.Count.ToString & fw("筆"), "", "", "", "", Nothing, "")
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
        End Try
        Panel2.Visible = False
        ShowGrid(P1)
    End Sub
End Class
