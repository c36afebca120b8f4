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
        If lReturn Then lReturn = Confirmed(a1)
        If lReturn AndAlso Not TypeOf a1 Is DataTable AndAlso DataGridView1.CurrentRow IsNot Nothing Then a1 = DataGridView1.CurrentRow.Cells(0).Value & ""
        Return lReturn
    End Function

    Protected Overridable Sub ShowData(ByVal strA01 As String)
        Dim mydt As New DataTable
        mydt.Columns.Add("A01")
        If strA01 <> "" Then mydt.Rows.Add(strA01)
        DataGridView1.DataSource = mydt
    End Sub

    ''' <summary>What 確定 does with a1 before gHelp returns; False when it could not be done.</summary>
    Protected Overridable Function Confirmed(ByVal a1 As Object) As Boolean
        Return True
    End Function

    Friend WithEvents PrintDocument1 As New System.Drawing.Printing.PrintDocument
    ''' <summary>The text of the page being printed.</summary>
    Protected prPrintStr As String = ""
    Private pages As New List(Of String)

    ''' <summary>
    ''' One address label for each row in the view of dt, a page each (as a label printer takes them), through the program's
    ''' print route on the default printer. Each of lines is a label line: the values of the columns it names (space-separated)
    ''' that dt holds. False when nothing was printed.
    ''' </summary>
    Protected Function PrintLabels(ByVal dt As DataTable, ByVal ParamArray lines() As String) As Boolean
        Return PrintPages((From r As DataRowView In dt.DefaultView
                           Select String.Join(vbCrLf, From l In lines
                                                      Let v = String.Join(" ", From c In l.Split(" "c) Where dt.Columns.Contains(c) AndAlso Trim(r(c) & "") <> "" Select Trim(r(c) & ""))
                                                      Where v <> "" Select v)).ToList)
    End Function

    ''' <summary>Prints texts, a page each, through the program's print route on the default printer; False when nothing was printed.</summary>
    Protected Function PrintPages(ByVal texts As List(Of String)) As Boolean
        pages = texts.Where(Function(x) x.Trim <> "").ToList
        If pages.Count = 0 Then Return False
        PrintDocument1.DocumentName = Text
        Return PrintDocument_print(PrintDocument1)
    End Function

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        prPrintStr = pages(0) : pages.RemoveAt(0)
        PrintDocument1_Sub(sender, e, prPrintStr, Nothing, Me)
        e.HasMorePages = pages.Count > 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        lReturn = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
