' Event handlers for an inventory print form. Enter in the keyword box, the sort link, the
' item-type picker and the warehouse combo each adjust the form's controls. Choosing the "ALL"
' warehouse hides the per-warehouse options and swaps Button1 for cmdWHAll. Any other warehouse
' shows them again, with some gated by the global flags PuUC06 and PuC840.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class prnInvtry
    Inherits System.Windows.Forms.Form

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Pressing Enter calls the same handler as clicking Button1, so the search runs from the
        ' keyboard.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call Button1_Click(Button1, System.EventArgs.Empty)
        End If
    End Sub
    Private Sub lkSort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' Tag holds the sort state: empty for ascending, " Desc" for descending. Each click flips
        ' it and updates the label text.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序方式Z~A")

        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序方式A~Z")
        End If
    End Sub

    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I")
    End Sub

    Private Sub ComboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        ' A new type selection clears both TxtType and TxtItem2.
        gItemTypeAll_PrnfromClear(ComboType, TxtType)
        gItemTypeAll_PrnfromClear(ComboType, TxtItem2)
    End Sub

    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ' Appending "" turns a Nothing SelectedValue into an empty string before Trim and the
        ' comparison.
        If Trim(ComboWarehouse.SelectedValue & "") = "ALL" Then
            ckCosts.Visible = False
            ckOrder.Visible = False
            Button1.Visible = False
            cmdWHAll.Visible = True

            ckSItemTand.Visible = False
            ckItemPS.Visible = False
            ckItemPS1.Visible = False
            ckBarCode.Visible = False
        Else
            Button1.Visible = True
            cmdWHAll.Visible = False

            ckOrder.Visible = True
            If PuUC06 = "Y" Then
                ckCosts.Visible = True
            Else
                ckCosts.Visible = False
                ' Unchecking as well as hiding keeps the cost option off when it is unavailable.
                ckCosts.Checked = False
            End If

            ' With PuC840 not "A", ckSItemTand keeps whatever visibility it had before.
            If PuC840 = "A" Then ckSItemTand.Visible = True
            ckItemPS.Visible = True
            ckItemPS1.Visible = True
            ckBarCode.Visible = True
        End If
        ' This runs after either branch has set the visibility.
        sub_排序下拉()
    End Sub

End Class
