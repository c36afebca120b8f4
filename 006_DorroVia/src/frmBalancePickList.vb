''' <summary>What the pickers of documents with a balance left share (frmAPRSAll 進貨退回, frmAPAdPay 預付貨款, frmARAdRec 預收貨款):
''' the documents in DataGridView1 with a tick column (SV); 確定 (ButtonOK) returns each ticked one as "A01|~|C01|~|balance|~|name|~|C02",
''' the row the batch payment and receipt screens add to their offset grids.</summary>
Public Class frmBalancePickList
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Protected lReturn As Boolean = False
    Protected mydt As New DataTable

    ''' <summary>Lists the rows of sql (A01, C01, balance, name, C02) and returns the ticked ones in aRet; the documents of cA01 (a list of
    ''' quoted numbers the caller has already taken) are left out.</summary>
    Protected Function pri_Pick(ByRef aRet() As String, ByVal sql As String, ByVal cA01 As String) As Boolean
        lReturn = False
        Try
            mydt = SqlP_Table(AdoConn1, sql & If((cA01 & "").Trim = "", "", " and a.A01 not in (" & cA01 & ")") & " order by a.C01,a.A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
        Return pri_Pick(aRet, mydt)
    End Function

    Protected Function pri_Pick(ByRef aRet() As String, ByVal dt As DataTable) As Boolean
        mydt = dt
        If Not mydt.Columns.Contains("SV") Then mydt.Columns.Add("SV", GetType(Boolean)).SetOrdinal(0)
        DataGridView1.DataSource = mydt
        DataGridView1.ReadOnly = False
        Dim head() As String = {"選取", "單號", "日期", "可折抵金額", "名稱", "代號"}
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).ReadOnly = i > 0
            If i <= UBound(head) Then DataGridView1.Columns(i).HeaderText = head(i)
        Next
        ShowDialog()
        If lReturn Then
            DataGridView1.EndEdit()
            aRet = (From r In mydt.AsEnumerable() Where r("SV") IsNot DBNull.Value AndAlso CBool(r("SV"))
                    Select String.Join("|~|", (From i In Enumerable.Range(1, 5) Select Trim(r(i) & "")).ToArray)).ToArray
        End If
        Return lReturn
    End Function

    Private Sub frmBalancePickList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>A click on a row's tick box ticks it at once.</summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
