' Handlers for a print form's lookup fields. Double-clicking TxtC opens a lookup through
' cusqryhead and copies its result into TxtC and LabC. Changing ComboWarehouse rebuilds the
' ComboEmp list and passes the combo and TxtWH to gItemTypeAll_PrnfromClear. The link labels open
' help topic "10-02" and the gWHAll_Prnfrom helper.
Partial Public Class prnTradeDetial
    Inherits System.Windows.Forms.Form

    Private Sub TxtC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim gqCSm(), sItemD() As String, dItemD() As Double
        Dim qCSm(), pItemD(), cItemD() As String
        Dim dt As New DataTable
        Dim gSend As Boolean = False : Dim inAC, gBack_Str As String
        inAC = "" '...新增修改代號 
        gBack_Str = ""
        Dim mForm As Form = Nothing

        ' gSend is read afterwards as the selection flag; on success, entries 1 and 2 of sItemD
        ' are the ones used.
        Call cusqryhead(gqCSm, dItemD, sItemD, qCSm, gSend, inAC, gBack_Str, mForm)
        If gSend = True Then
            TxtC.Text = sItemD(1)
            LabC.Text = sItemD(2)
        Else
            ' Clearing both fields keeps TxtC and LabC from showing a mismatched pair.
            TxtC.Text = "" : LabC.Text = ""
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("10-02")
    End Sub

    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only when the user commits a choice, so ComboEmp is
        ' rebuilt from funEmpSql("A", ComboWarehouse).
        ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse)) '... 員工   
    End Sub

    Private Sub LinkLabTypeWH_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabTypeWH.LinkClicked
        gWHAll_Prnfrom(Me, ComboWarehouse, TxtWH)
    End Sub

    Private Sub ComboWarehouse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboWarehouse.SelectedIndexChanged
        ' SelectedIndexChanged also fires when code changes the index, so this call runs in those
        ' cases too.
        gItemTypeAll_PrnfromClear(ComboWarehouse, TxtWH)
    End Sub
End Class
