Public Class frmItemSeAG
    Dim lReturn As Boolean = False
    Private Sub frmItemSeAG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Picks the materials a service line uses: lists the items as frmItemSelectAll does (price at cStore, stock at cWh), several
    ''' may be selected; on 確定 aRet gets their codes and dt a row each, G2_item_id the code and G2_item_qty 1, the columns
    ''' SaleItemAdd2_service_item adds the material lines from.
    ''' </summary>
    Public Function gHelp(ByRef aRet As Object, ByVal cFlag As String, ByVal cKind As String, ByVal cStore As Object, Optional ByRef cKey As String = "", Optional ByVal cWh As Object = "", Optional ByVal leAll As Boolean = False, Optional ByVal cWhere As String = "", Optional ByVal frmHd As Form = Nothing, Optional ByVal dt As DataTable = Nothing, Optional ByVal leHide As Boolean = False, Optional ByVal cC63 As Object = "") As Boolean
        lReturn = False
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = frmItemSelectAll.ItemRows(Me, cStore, cWh)
        ShowDialog()
        If Not lReturn Then Return False
        Dim codes As String() = frmPickList.PickedRows(DataGridView1).Select(Function(r) Trim(r("A01") & "")).ToArray
        If codes.Length = 0 Then Return False
        aRet = codes
        If dt IsNot Nothing Then
            If Not dt.Columns.Contains("G2_item_id") Then dt.Columns.Add("G2_item_id")
            If Not dt.Columns.Contains("G2_item_qty") Then dt.Columns.Add("G2_item_qty", GetType(Double))
            For Each c As String In codes
                Dim r As DataRow = dt.NewRow
                r("G2_item_id") = c : r("G2_item_qty") = 1
                dt.Rows.Add(r)
            Next
        End If
        Return True
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
