Public Class frmCostFeedbackQuest5
    Dim lReturn As Boolean = False
    Dim mydt As New DataTable
    Dim myKind As String = ""
    Private Sub frmCostFeedbackQuest5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Lists the discount rules (TBA160) of category cKind (C14) that are in force (C11 ''), or all with 含失效, narrowed by
    ''' 查詢's keyword (A01, C01). On a pick aRet(0) is the picked rule's A01 and cWhere the " from ... where ... order by"
    ''' of the list shown, which frmCostFeedback5 lists by; aSelFlag(0) is the keyword.
    ''' </summary>
    Public Function gHelp(ByVal cHname As String, ByRef cKind As Object, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal cFlag As String, ByRef cWhere As String) As Boolean
        Try
            myKind = cKind & ""
            Button1_Click(Button1, EventArgs.Empty)
            DataGridView1.DataSource = mydt
            ShowDialog()
            If lReturn Then Answer(aRet, aSelFlag, cWhere)
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        Return lReturn
    End Function

    Private Sub Answer(ByRef aRet() As String, ByRef aSelFlag() As String, ByRef cWhere As String)
        ReDim aRet(0) : ReDim aSelFlag(0)
        aRet(0) = Trim(CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).Row("A01") & "")
        aSelFlag(0) = txtKW.Text.Trim
        cWhere = " from TBA160 a where a.C14=" & SqlInsert(myKind, False)
        If Not CheckC15.Checked Then cWhere &= " and a.C11=''"
        If txtKW.Text.Trim <> "" Then cWhere &= Ft_Like("and (", "a.A01", txtKW.Text) & Ft_Like("or", "a.C01", txtKW.Text) & ")"
        cWhere &= " order by a.A01"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim kw As String = "%" & txtKW.Text.Trim & "%"
        mydt.Clear()
        mydt.Merge(SqlP_Table(AdoConn1, "select A01,C01 from TBA160 where C14=? and (C11='' or ?='Y') and (A01 like ? or C01 like ?) order by A01",
                              myKind, If(CheckC15.Checked, "Y", "N"), kw, kw))
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = Chr(13) Then Button1_Click(Button1, EventArgs.Empty)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then ButtonOK_Click(ButtonOK, EventArgs.Empty)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If DataGridView1.CurrentRow Is Nothing Then Return
        lReturn = True
        Close()
    End Sub
End Class
