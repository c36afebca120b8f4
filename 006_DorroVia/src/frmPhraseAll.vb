Public Class frmPhraseAll
    Dim mydt As New DataTable

    ''' <summary>
    ''' lblAcc picks the list to edit: "0" the employees' own list (TBA009), "10" job titles
    ''' (TBA007DEP), a table name such as TBB009AC that table. Blank leaves the choice to the user.
    ''' </summary>
    Private Sub frmPhraseAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("片語設定")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        lblAcc.Visible = False
        ComboListsNotDB(ComboTable, New String() {"TBA009", "TBA007DEP", "TBA011PrTy", "TBB009AC"}, New String() {fw("員工自訂"), fw("員工職稱"), fw("顧客分類"), fw("帳款摘要")})
        Select Case lblAcc.Text.Trim
            Case "" : ComboTable.SelectedIndex = 0
            Case "0" : ComboTable.SelectedValue = "TBA009"
            Case "10" : ComboTable.SelectedValue = "TBA007DEP"
            Case Else : ComboTable.SelectedValue = lblAcc.Text.Trim
        End Select
        ComboTable.Enabled = (lblAcc.Text.Trim = "")
        DataGridView1.ReadOnly = False
        DataGridView1.AllowUserToAddRows = True
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            mydt = New DataTable
            AdoConn1.objCmd.CommandText = "select A01,C01 from " & ComboTable.SelectedValue & " order by A01"
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub ComboTable_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTable.SelectionChangeCommitted
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Writes the added, changed and deleted rows back through a command builder, so every value
    ''' goes in as a parameter.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            DataGridView1.EndEdit()
            Dim cb As New OleDb.OleDbCommandBuilder(AdoConn1.objAdapt)
            AdoConn1.objAdapt.Update(mydt)
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmPhraseAll_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If TypeOf Owner Is frmMain Then CType(Owner, frmMain).objPhraseAll = Nothing
    End Sub
End Class
