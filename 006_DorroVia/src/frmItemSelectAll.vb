Public Class frmItemSelectAll
    Dim lReturn As Boolean = False
    Private Sub frmItemSelectAll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The item picker: lists the items (TBA011) with their unit, price at the store cStore and stock at the site cWh (all sites
    ''' when leAllWh); several may be selected. On 確定 aRet gets their codes and, on the purchase side (cFlag "1"), cKey the
    ''' supplier of the first one (TBA006Item), which the receipt and BOM screens write back. dt names columns to hide when leHide
    ''' (prnInvtry passes it as iHideColumn); it stays without rows, so the sale screens go on to run the offers.
    ''' </summary>
    Public Function gHelp(ByRef aRet() As String, ByVal cFlag As String, ByVal cKind As String, ByVal cStore As Object, ByRef cKey As String, ByVal cWh As Object, Optional ByVal leAll As Boolean = False, Optional ByVal cWhere As String = "", Optional ByVal frmHd As Form = Nothing, Optional ByVal dt As DataTable = Nothing, Optional ByVal leHide As Boolean = False, Optional ByVal cSql As Object = "", Optional ByVal leAllWh As Boolean = False) As Boolean
        lReturn = False
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = ItemRows(Me, cStore, If(leAllWh, "", cWh))
        If leHide AndAlso dt IsNot Nothing AndAlso dt.Columns.Count > 0 Then
            For Each r As DataRow In dt.Rows
                If DataGridView1.Columns.Contains(r(0) & "") Then DataGridView1.Columns(r(0) & "").Visible = False
            Next
        End If
        ShowDialog()
        If Not lReturn Then Return False
        Dim rows As DataRow() = frmPickList.PickedRows(DataGridView1)
        If rows.Length = 0 Then Return False
        aRet = rows.Select(Function(r) Trim(r("A01") & "")).ToArray
        If cFlag = "1" Then
            Try
                Dim sup As String = SqlP_Get(AdoConn1, "select A01 from TBA006Item where A02=?", aRet(0))
                If sup <> "" Then cKey = sup
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "")
            End Try
        End If
        Return True
    End Function

    ''' <summary>The items (TBA011) as the item pickers list them: code A01, name C01, unit, price C09 (the store's price when it has one), stock Qty at site wh (all sites when blank).</summary>
    Friend Shared Function ItemRows(ByVal owner As Form, ByVal store As Object, ByVal wh As Object) As DataTable
        Return frmPickList.LoadRows(owner, "select a.A01,a.C01," & Ft_IIF_Isnull("u.C01", "''") & " as Unit," & Ft_IIF_Isnull("p.C09", "a.C09") & " as C09," &
            Ft_IIF_Isnull("s.C01", "0") & " as Qty from ((TBA011 a left join TBA105 u on a.C07=u.A01) left join " & MLogin.Ft_TBB5_A01C01(wh) & " s on a.A01=s.A01)" &
            " left join (select A01,C01 as C09 from TBA011WH where A02=?) p on a.A01=p.A01 order by a.A01", Trim(store & ""))
    End Function

    ' 顯示 (each site's stock, prnItemList2) and 促銷 (the prices, frmSaleOff2) follow the current item, as on frmItemQuest.
    Dim prnItemList2_a As New prnItemList2
    Dim frmSaleOff2_a As New frmSaleOff2

    Private Function CurrentCode() As String
        Return If(DataGridView1.CurrentRow Is Nothing, "", Trim(DataGridView1.CurrentRow.Cells("A01").Value & ""))
    End Function

    Private Sub CheckBoxSHO_H_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSHO_H.CheckedChanged, DataGridView1.CurrentCellChanged
        If CheckBoxSHO_H.Checked AndAlso CurrentCode() <> "" Then
            prnItemList2_a.Owner = Me
            prnItemList2_a.gHelp(CurrentCode(), "0", False)
            prnItemList2_a.Show()
        Else
            prnItemList2_a.Hide()
        End If
    End Sub

    Private Sub CheckBoxP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxP.CheckedChanged, DataGridView1.CurrentCellChanged
        If CheckBoxP.Checked AndAlso CurrentCode() <> "" Then
            frmSaleOff2_a.Owner = Me
            frmSaleOff2_a.Text = CurrentCode() & "-" & "售價查看"
            frmSaleOff2_a.proid = CurrentCode()
            frmSaleOff2_a.setPrice(Nothing, 0, "", False, True)
        Else
            frmSaleOff2_a.Hide()
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
