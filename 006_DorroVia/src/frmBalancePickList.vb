''' <summary>What the pickers of documents with a balance left share (frmAPRSAll 進貨退回, frmAPAdPay 預付貨款, frmARAdRec 預收貨款):
''' the documents on the tick list; 確定 returns each ticked one as "A01|~|C01|~|balance|~|name|~|C02",
''' the row the batch payment and receipt screens add to their offset grids.</summary>
Public Class frmBalancePickList
    Inherits frmTickList

    ''' <summary>Lists the rows of sql (A01, C01, balance, name, C02) and returns the ticked ones in aRet; the documents of cA01 (a list of
    ''' quoted numbers the caller has already taken) are left out.</summary>
    Protected Function pri_Pick(ByRef aRet() As String, ByVal sql As String, ByVal cA01 As String) As Boolean
        lReturn = False
        Dim dt As DataTable
        Try
            dt = SqlP_Table(AdoConn1, sql & If((cA01 & "").Trim = "", "", " and a.A01 not in (" & cA01 & ")") & " order by a.C01,a.A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
        Return pri_Pick(aRet, dt)
    End Function

    Protected Function pri_Pick(ByRef aRet() As String, ByVal dt As DataTable) As Boolean
        ShowRows(dt)
        Dim head() As String = {"選取", "單號", "日期", "可折抵金額", "名稱", "代號"}
        For i As Integer = 0 To Math.Min(UBound(head), DataGridView1.ColumnCount - 1)
            DataGridView1.Columns(i).HeaderText = head(i)
        Next
        ShowDialog()
        If lReturn Then aRet = (From r In Picked() Select String.Join("|~|", (From i In Enumerable.Range(1, 5) Select Trim(r(i) & "")).ToArray)).ToArray
        Return lReturn
    End Function

    ''' <summary>Only the ticked documents: 確定 with none ticked asks for a tick.</summary>
    Public Overrides Function Picked() As DataRow()
        Return Rows.Select("CK=True")
    End Function

    ''' <summary>A click on a row's tick box ticks it at once.</summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
End Class
