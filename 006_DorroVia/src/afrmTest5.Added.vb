Partial Public Class afrmTest5
    ''' <summary>The customer's point movements (TBB152), newest first; all customers when no ID is given.</summary>
    Private Sub ShowGrid5()
        mydt5 = SqlP_Table(AdoConn1, "select a.A01,a.C03,b.C02 as C03N,a.C01,a.C04,a.C05,a.C06,a.C07,a.C05-a.C06-a.C07 as 餘額點,a.C11 from TBB152 a left join TBA037 b on a.C03=b.A01" &
                           " where ?='' or a.C03=? order by a.A01 desc", TxtCustID.Text.Trim, TxtCustID.Text.Trim)
        DataGridView5.AutoGenerateColumns = False
        DataGridView5.DataSource = mydt5
    End Sub
End Class
