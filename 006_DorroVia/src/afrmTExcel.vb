''' <summary>
''' Lets the user replace a table's Excel workbook. gHelp points TxtFile at
''' Apppath\Excel\&lt;table&gt;.xlsx and opens the dialog modally. ButtonUp copies a chosen workbook
''' over that path, and ButtonOpen opens the file with its associated program. gHelp returns True
''' once any copy has gone through.
''' </summary>
Public Class afrmTExcel
    Dim lReturn As Boolean = False
    Private Sub afrmTExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cTable As String) As Boolean
        TxtFile.Text = Apppath & "\Excel\" & cTable & ".xlsx"
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        Using d As New OpenFileDialog With {.Filter = "Excel|*.xls;*.xlsx"}
            If d.ShowDialog(Me) <> DialogResult.OK Or TxtFile.Text = "" Then Exit Sub
            System.IO.File.Copy(d.FileName, TxtFile.Text, True)
            lReturn = True
        End Using
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        If System.IO.File.Exists(TxtFile.Text) Then Process.Start(TxtFile.Text)
    End Sub
End Class
