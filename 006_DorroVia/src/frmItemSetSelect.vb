Public Class frmItemSetSelect
    Dim lReturn As Boolean = False
    Private Sub frmItemSetSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>The item sets (TBA011PrTyX: code A01, name C01), several may be selected; on 確定 aRet gets their codes, whose members SaleICAdd adds.</summary>
    Public Function gHelp(ByRef aRet() As String) As Boolean
        lReturn = False
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = frmPickList.LoadRows(Me, "select A01,C01 from TBA011PrTyX order by A01")
        ShowDialog()
        If Not lReturn Then Return False
        aRet = frmPickList.PickedRows(DataGridView1).Select(Function(r) Trim(r("A01") & "")).ToArray
        Return aRet.Length > 0
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
