Public Class frmCustOrderSet
    Dim lReturn As Boolean = False
    Dim myRows As New DataTable
    Private Sub frmCustOrderSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' 自訂格式 of a sheet import, kept where the import reads it: an import that takes its layout through setCol
    ''' (fun_ExcelColSet: TBA169/TBA170 of form cForm) gets the program's layout editor afrmTExcel3 for cForm; the others
    ''' (customer, item, supplier) the column letter (C03) of each field of table cTable in TBA129, saved on 確定.
    ''' True when the layout was saved.
    ''' </summary>
    Public Function gHelp(ByVal cTable As String, ByVal cForm As String, ByVal cFlag As String) As Boolean
        TxtC01.Text = cTable
        If Owner IsNot Nothing AndAlso Owner.GetType.GetMethod("setCol", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing Then
            Dim leUp As Boolean = False
            Dim f As New afrmTExcel3 With {.Owner = Owner}
            f.gHelp(cForm, leUp)
            Return leUp
        End If
        Try
            myRows = SqlTableP(AdoConn1, "select A02,C02,C03 from TBA129 where A01=? order by A02", cTable)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
        DataGridView1.DataSource = myRows
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>Only the column letters are keyed.</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = c.DataPropertyName <> "C03"
        Next
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            For Each r As DataRow In myRows.Rows
                SqlExecP(AdoConn1, "update TBA129 set C03=? where A01=? and A02=?", Trim(r("C03") & "").ToUpper, TxtC01.Text, r("A02") & "")
            Next
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
