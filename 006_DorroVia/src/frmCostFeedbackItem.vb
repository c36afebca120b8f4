Public Class frmCostFeedbackItem
    Dim lReturn As Boolean = False
    Dim myChoices As DataTable, myTarget As DataTable, myEdit As Boolean
    Private Sub frmCostFeedbackItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The items, services and their categories that scheme cA01 is kept to (frmCostFeedback2's tb1, saved into TBA112ITEM, 代碼 = kind
    ''' letter of SchemeItemKinds + code): a dt with no columns
    ''' first takes the ones kept in TBA112ITEM; in edit mode (iFlag not 0) 確定 leaves the ticked ones in dt.
    ''' </summary>
    Public Function gHelp(ByRef dt As Object, ByVal cA01 As String, Optional ByVal iFlag As Short = 0) As Boolean
        Try
            myTarget = dt
            If myTarget.Columns.Count = 0 Then
                myTarget.Columns.Add("代碼")
                For Each r As DataRow In SqlP_Table(AdoConn1, "select A03,A02 from TBA112ITEM where A01=?", cA01).Rows
                    myTarget.Rows.Add(Trim(r("A03") & "") & Trim(r("A02") & ""))
                Next
            End If
            myChoices = ItemChoices(AdoConn1, SchemeItemKinds)
            myEdit = iFlag <> 0
            ShowTicks(DataGridView1, myChoices, myTarget, myEdit)
            ShowDialog()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DataGridView1.EndEdit()
        If myEdit Then TakeTicks(myChoices, myTarget)
        lReturn = True
        Close()
    End Sub
End Class
