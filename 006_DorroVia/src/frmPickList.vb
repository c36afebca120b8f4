''' <summary>What the small pick-list dialogs share: the rows (or a table passed in) in DataGridView1, 確定 (cmdOK) and 關閉 (cmdClose).</summary>
Public Class frmPickList
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Protected lReturn As Boolean = False

    ''' <summary>
    ''' Shows the rows for the document or value in a1 (a table that is passed is shown as it is)
    ''' and returns True when the user confirms; a1 then gets the picked row's first column.
    ''' </summary>
    Public Function gHelp(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        lReturn = False
        If TypeOf a1 Is DataTable Then
            DataGridView1.DataSource = a1
        Else
            ShowData(a1 & "")
        End If
        Me.ShowDialog()
        If lReturn AndAlso Not TypeOf a1 Is DataTable AndAlso DataGridView1.CurrentRow IsNot Nothing Then a1 = DataGridView1.CurrentRow.Cells(0).Value & ""
        Return lReturn
    End Function

    Protected Overridable Sub ShowData(ByVal strA01 As String)
        Dim mydt As New DataTable
        mydt.Columns.Add("A01")
        If strA01 <> "" Then mydt.Rows.Add(strA01)
        DataGridView1.DataSource = mydt
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        lReturn = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
