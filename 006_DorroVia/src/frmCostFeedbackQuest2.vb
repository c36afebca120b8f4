''' <summary>
''' Lets the user pick one scheme from a grid and hands the picked row's values back through ByRef
''' arrays. gHelp fills mydt from the caller's query, titles the columns and opens the dialog
''' modally. It copies the answer only when 確定 or a double-click has set lReturn. While the dialog
''' is open, 查詢, Enter and the 已失效 box refill the same mydt from TBA112. strKW and the box's state
''' are returned alongside the picked row.
''' </summary>
Public Class frmCostFeedbackQuest2
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Dim strKW As String = ""
    Private Sub frmCostFeedbackQuest2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Lists the schemes of cnStr (A01, C01, C24) under the titles cFname(1..); 查詢 narrows them by a keyword (C01, C02,
    ''' C03, A01) and by 已失效 (C15 'Y', else 'N'). On a pick aRet(1..) take the picked row's columns, aSelFlag(2) the
    ''' keyword and aSelFlag(3) the C15 value, which frmCostFeedback2 lists by.
    ''' </summary>
    Public Function gHelp(ByVal cHname As String, ByVal cnStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal cFlag As String) As Boolean
        ' Resets both fields, so a form used again neither returns an earlier result nor shows
        ' earlier rows.
        lReturn = False : mydt = New DataTable
        Try
            ' The first list comes from the caller's cnStr, and its column order is what Answer
            ' copies into aRet.
            AdoConn1.objCmd.CommandText = cnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ShowList(cFname)
            ShowDialog()
            ' On cancel aRet and aSelFlag are left as the caller passed them.
            If lReturn Then Answer(aRet, aSelFlag)
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        Return lReturn
    End Function

    Private Sub ShowList(ByVal cFname() As String)
        DataGridView1.DataSource = mydt
        ' cFname is 1-based, so column i takes cFname(i + 1). With UBound 5 and 3 columns, columns
        ' 0 to 2 take cFname(1) to cFname(3).
        For i As Integer = 0 To Math.Min(UBound(cFname), mydt.Columns.Count) - 1
            DataGridView1.Columns(i).HeaderText = cFname(i + 1)
        Next
    End Sub

    Private Sub Answer(ByRef aRet() As String, ByRef aSelFlag() As String)
        ' Never Nothing here, because ButtonOK_Click only sets lReturn when a current row exists.
        Dim r As DataRow = CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).Row
        ' aRet is also 1-based: aRet(1) gets column 0, and extra columns or extra slots are
        ' skipped.
        For i As Integer = 0 To Math.Min(UBound(aRet), mydt.Columns.Count) - 1
            aRet(i + 1) = Trim(r(i) & "")
        Next
        aSelFlag(2) = strKW
        aSelFlag(3) = If(CheckC15.Checked, "Y", "N")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The % wrapping makes a contains-match. An empty keyword gives "%%", which matches every
        ' non-null value.
        Dim kw As String = "%" & txtKW.Text.Trim & "%"
        strKW = txtKW.Text.Trim
        ' Clears and merges into the same mydt instead of rebinding, so the grid stays bound to
        ' one table object.
        mydt.Clear()
        mydt.Merge(SqlP_Table(AdoConn1, "select A01,C01,C24 from TBA112 where C16='V' and C15=? and (C01 like ? or C02 like ? or C03 like ? or A01 like ?) order by A01",
                              If(CheckC15.Checked, "Y", "N"), kw, kw, kw, kw))
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter runs the same search as 查詢.
        If e.KeyChar = Chr(13) Then Button1_Click(Button1, EventArgs.Empty)
    End Sub

    Private Sub CheckC15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckC15.CheckedChanged
        ' Toggling the box re-queries at once, so the list always matches the C15 value returned
        ' in aSelFlag(3).
        Button1_Click(Button1, EventArgs.Empty)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A negative RowIndex is a header double-click, which must not pick anything.
        If e.RowIndex >= 0 Then ButtonOK_Click(ButtonOK, EventArgs.Empty)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If DataGridView1.CurrentRow Is Nothing Then Return
        lReturn = True
        Close()
    End Sub
End Class
