''' <summary>
''' Shows a modal list of the customers named in a comma-separated code list, with their phones and
''' stored-value number from TBA037, and reports whether the user confirmed it. gHelp trims spaces
''' and single quotes from each code, drops empty ones, binds one ? per code and opens the form.
''' ButtonOK sets lReturn and closes, so gHelp returns True only after OK, and False for an empty
''' list.
''' </summary>
Public Class frmCusomerQuest3
    Dim lReturn As Boolean = False
    Private Sub frmCusomerQuest3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>Lists the customers cCus names (the reminder's list 'A1','A2',...) with their phones and stored value (TBA037).</summary>
    Public Function gHelp(ByVal cCus As String) As Boolean
        Try
            Dim codes() As Object = Split(cCus, ",").Select(Function(x) CObj(x.Trim.Trim("'"c).Trim)).Where(Function(x) CStr(x) <> "").ToArray
            If codes.Length = 0 Then Return False
            DataGridView1.DataSource = SqlP_Table(AdoConn1, "select A01 as 顧客代碼,C02 as 姓名,C07 as 室內電話,C08 as 行動電話1,C09 as 行動電話2,C01 as 儲值號碼 from TBA037 where A01 in (" &
                                                  String.Join(",", Enumerable.Repeat("?", codes.Length)) & ") order by A01", codes)
            ShowDialog()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
