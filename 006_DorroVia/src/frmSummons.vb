''' <summary>
''' Lists vouchers from TBB154 and prints one on request: gHelp_備註來源 fills the pick list with each
''' voucher's number (A01) and C01 wherever its C18 equals the given document number, and a
''' double-click hands the row's A01 to frmSummonsPrn. The three other gHelp entry points pass their
''' arguments straight through to gHelp.
''' </summary>
Public Class frmSummons

    Private Sub frmSummons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form's own name is put in brackets before the caption only when Fun_Days.titletype
        ' is set.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("傳票")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>As gHelp (frmPickList).</summary>
    Public Function gHelp_Show(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        ' All eleven arguments are forwarded ByRef, so anything gHelp writes into them reaches the
        ' caller.
        Return gHelp(a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11)
    End Function

    ''' <summary>As gHelp (frmPickList).</summary>
    Public Function gHelp_inA01(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        Return gHelp(a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11)
    End Function

    ''' <summary>As gHelp (frmPickList).</summary>
    Public Function gHelp1(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        Return gHelp(a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11)
    End Function

    ''' <summary>
    ''' Opened from a document's 傳 link (its kind, number and warehouse): the vouchers whose source number (TBB154 C18) is that
    ''' document's, none when it has none; a double-click prints one.
    ''' </summary>
    Public Function gHelp_備註來源(ByVal byType As Object, ByVal byA01 As Object, ByVal byWh As Object) As Boolean
        ' Appending "" turns a null number into a string before trimming; A01 is selected first,
        ' so it is cell 0 when a row is double-clicked.
        Return gHelp(LoadRows(Me, "select A01,C01 from TBB154 where C18=? order by A01", Trim(byA01 & "")))
    End Function

    ''' <summary>
    ''' Prints the voucher of the double-clicked row.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click on the column header gives row index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim f As New frmSummonsPrn
        f.Owner = Me
        ' Cell 0 holds the voucher number A01, from the order of the select in gHelp_備註來源.
        f.gHelp(DataGridView1.Rows(e.RowIndex).Cells(0).Value & "")
        f.Dispose()
    End Sub
End Class
