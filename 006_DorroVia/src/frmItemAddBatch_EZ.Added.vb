Partial Public Class frmItemAddBatch_EZ
    ''' <summary>The last statement of the batch, written to the item log by up_short.</summary>
    Private P_logCH As String = ""

    ''' <summary>Fills the grid from the filters and puts it on row pos.</summary>
    Private Sub ShowGrid(ByVal pos As Integer)
        mydt = pri_ItemBatchTable(TxtC01.Text, ComboC04.SelectedValue & "", TxtC02.Text, TxtC30.Text, ComboC137.SelectedValue & "" = "B")
        DataGridView4.AutoGenerateColumns = False
        DataGridView4.DataSource = mydt
        If pos >= 0 AndAlso pos < DataGridView4.RowCount Then DataGridView4.CurrentCell = DataGridView4.Rows(pos).Cells(1)
    End Sub
    ''' <summary>One step of the progress panel.</summary>
    Private Sub BP1(ByVal step1 As Integer)
        BP2P(step1)
    End Sub
    ''' <summary>Deletes one item inside sub1's transaction; "" when done, else the message that stops the batch.</summary>
    Private Function subDel(ByVal strA01 As String, ByVal strC01 As String) As String
        Try
            SqlExecP(AdoConn1, "Delete From TBA011 Where A01=?", strA01)
            P_logCH = strA01 & " " & strC01
            up_short(False, strA01)
            Return ""
        Catch ex As Exception
            Return strA01 & " " & strC01 & " : " & ex.Message
        End Try
    End Function
    ''' <summary>Logs the change (E) or deletion (D) of item id with the statement in P_logCH.</summary>
    Private Sub up_short(ByVal bolEdit As Boolean, ByVal id As String)
        funLog("H", id, 0, 0, If(bolEdit, "E|", "D|") & P_logCH, "", "", "", "", Nothing, "")
    End Sub
End Class
