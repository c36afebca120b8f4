Public Class frmLeaseQuest
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Private Sub frmLeaseQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rStore As String, ByVal rC63 As String, ByVal bolDel As Boolean) As Boolean
        Text = cHname
        ComboListsNotDB(ComboA02, New String() {rStore & ""}, New String() {rStore & ""})
        ComboListsNotDB(ComboC63, New String() {rC63 & ""}, New String() {rC63 & ""})
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, Cdays), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, Cdays), "yyyy/MM/dd")
        LinkKW.Tag = "B" : ckDate.Checked = True
        Try
            ShowData(fun_FormQuestSQL(Me, False))
            ShowDialog()
            If lReturn Then
                GetRow(aRet)
                aSelFlag = New String() {TxtC01L.Text, TxtC01R.Text, ComboA02.SelectedValue & "", txtKW.Text, ComboC45.SelectedValue & "", ComboC63.SelectedValue & "", ComboSort.SelectedValue & "", "False", ckDate.Checked.ToString, LinkKW.Tag & ""}
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ShowData(fun_FormQuestSQL(Me, False))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub ShowData(ByVal tSql As String)
        mydt = New DataTable
        AdoConn1.objCmd.CommandText = tSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        DataGridView1.DataSource = mydt
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub

    ''' <summary>
    ''' aRet(1..n) gets column 0..n-1 of the picked row; index 0 stays unused.
    ''' </summary>
    Private Sub GetRow(ByRef aRet() As String)
        ReDim aRet(DataGridView1.ColumnCount)
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            aRet(i + 1) = DataGridView1.CurrentRow.Cells(i).Value & ""
        Next
    End Sub
End Class
