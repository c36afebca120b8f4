''' <summary>
''' Shows every item choice unticked in a tick list and, on 確定, copies the ticked ones into the
''' caller's table dt. gHelp keeps dt, builds the choices and opens the dialog modally. It returns
''' True only after 確定 when dt ends up with at least one row.
''' </summary>
Public Class frmCostFeedbackItem4
    Dim lReturn As Boolean = False
    Dim myChoices As DataTable, myTarget As DataTable
    Private Sub frmCostFeedbackItem4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>The items and item categories to add to estimate cA01 (frmCostFeedback5): 確定 leaves the ticked ones in dt (代碼, 類型, 項目代碼, 項目名稱).</summary>
    Public Function gHelp(ByVal dt As DataTable, ByVal cA01 As String, ByVal iFlag As Short, ByVal cC01 As String, ByVal cFlag As String) As Boolean
        Try
            myTarget = dt
            myChoices = ItemChoices(AdoConn1)
            ' Passing Nothing as the target means no choice starts ticked, and True keeps the
            ' ticks editable.
            ShowTicks(DataGridView1, myChoices, Nothing, True)
            ShowDialog()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Commits a tick cell that is still being edited, so TakeTicks sees its latest value.
        DataGridView1.EndEdit()
        TakeTicks(myChoices, myTarget)
        lReturn = myTarget.Rows.Count > 0
        Close()
    End Sub
End Class
