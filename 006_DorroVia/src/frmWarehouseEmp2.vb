''' <summary>員工所屬據點: the sites (TBA106, those in use) of the employee on the owner's screen (frmEmployee's TxtA01), ticked where
''' TBA007WH (A01 site, A02 employee) holds them; a click ticks or clears a site, 確定 saves the ticked ones as the employee's sites.</summary>
Public Class frmWarehouseEmp2
    ''' <summary>
    ''' Set only by a successful save in cmdOK_Click.
    ''' </summary>
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' mydt is the grid's source, and 'V' in its bC01 marks a ticked site; myEmp stays "" when
    ''' there is no owner or the owner has no TxtA01.
    ''' </summary>
    Dim mydt As New DataTable, myEmp As String = ""

    Private Sub frmWarehouseEmp2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("據點員工")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If Owner IsNot Nothing AndAlso Owner.Controls.Find("TxtA01", True).Length > 0 Then myEmp = Owner.Controls.Find("TxtA01", True)(0).Text.Trim
        Me.Text &= " " & myEmp
        Try
            ' The left join keeps every site whose C08 is not 'Y', ticked or not; bC01 is 'V' only
            ' where the employee already has a TBA007WH row.
            mydt = SqlP_Table(AdoConn1, "select " & Ft_IIF("b.A02 is null", "''", "'V'") & " as bC01,a.A01,a.C01 from TBA106 a left join TBA007WH b on a.A01=b.A01 and b.A02=? where a.C08<>'Y' order by a.A01", myEmp)
            DataGridView1.DataSource = mydt
            ' One heading for each selected column, in query order.
            Dim head() As String = {"所屬據點", "據點代號", "據點名稱"}
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Columns(i).HeaderText = fw(head(i))
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks on the header row (index -1) or past the data rows change nothing; a click in any
        ' column toggles the tick.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt.Rows.Count Then Exit Sub
        mydt.Rows(e.RowIndex)("bC01") = If(mydt.Rows(e.RowIndex)("bC01") & "" = "V", "", "V")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' The employee's sites are replaced as a whole: all rows are removed, then one is
            ' inserted for each ticked row, with zeros and blanks for C01 to C06.
            SqlP_Exec(AdoConn1, "delete from TBA007WH where A02=?", myEmp)
            For Each r As DataRow In mydt.Select("bC01='V'")
                SqlP_Exec(AdoConn1, "insert into TBA007WH (A01,A02,C01,C02,C03,C04,C05,C06) values (?,?,0,0,'','','','')", r("A01") & "", myEmp)
            Next
            lReturn = True
            Me.Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
