''' <summary>
''' Lists the reservations whose A01 falls, by its first ten characters, between the two dates typed
''' in TxtC01L and TxtC01R, together with the employee name from TBA007. Load fills both boxes and
''' runs the query once. Button1 runs it again with whatever dates are typed in the boxes. Closing
''' the form clears the owner's reference, but only when the owner is frmMain.
''' </summary>
Public Class frmReserve
    Dim mydt As New DataTable

    ''' <summary>
    ''' Lists the reservations (TBB149, A01 starts with the date) in the date range with the
    ''' employee's name; the range starts at today.
    ''' </summary>
    Private Sub frmReserve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("預約")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        TxtC01L.Text = FormatDay(Cdays, "yyyy/MM/dd")
        ' The upper bound is Cdays moved forward one calendar month. DateAdd keeps the day of the
        ' month, or uses the month's last day when that month is shorter.
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 1, CDate(Cdays)), "yyyy/MM/dd")
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            ' A fresh DataTable on each run, so the rows of an earlier range are not merged into
            ' the new result before it is bound.
            mydt = New DataTable
            With AdoConn1.objCmd
                ' The first ten characters of A01 are compared as text with the yyyy/MM/dd
                ' strings. Both ends are inclusive, so the boxes must keep that exact format for
                ' the comparison to order correctly.
                .CommandText = "select a.A01,b.C02,a.C01,a.C02 as C02A from TBB149 a left join TBA007 b on a.A02=b.A01 where left(a.A01,10) between ? and ? order by a.A01"
                .Parameters.Clear()
                .Parameters.AddWithValue("p1", TxtC01L.Text.Trim)
                .Parameters.AddWithValue("p2", TxtC01R.Text.Trim)
            End With
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            ' AdoConn1.objCmd is a shared command, so its parameters are cleared whether or not
            ' the query failed.
            AdoConn1.objCmd.Parameters.Clear()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ShowGrid()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmReserve_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The main form's handle to this window is dropped when it closes.
        If TypeOf Owner Is frmMain Then CType(Owner, frmMain).objReserve = Nothing
    End Sub
End Class
