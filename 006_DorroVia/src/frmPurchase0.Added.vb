Partial Public Class frmPurchase0
    Inherits System.Windows.Forms.Form

    ''' <summary>The current requisition of myRS (TBB022L) in the header, blank when there is none (while adding the header stays
    ''' as the add set it); with OpBoolShowGrid its lines (TBB023L) with units and the stock of the store ComboC09. A copy keeps
    ''' the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        If myDataFlag <> 1 Then
            pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
            LabC08.Text = GetEmpIDName(TxtC08.Text.Trim)
        End If
        If OpBoolShowGrid Then
            pub_PurLines(mydt2, "TBB023L", TxtA01.Text, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "")
            DataGridView1.DataSource = mydt2
            SubUnitPurToUnit()
            SamMoney(prosum, allsum)
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub

    ''' <summary>Adds the items aRet (TBA011) as lines: dblQty in the item's unit at price dblPrice (the item's last purchase price,
    ''' C05, when 0), its purchase unit (TBA115) and the stock of the store ComboC09; strmsg lists codes that are not there.</summary>
    Private Sub SaleCodeAdd(ByRef aRet() As String, ByRef strmsg As String, Optional ByVal dblQty As Double = 1, Optional ByVal dblPrice As Double = 0, Optional ByVal dblC06 As Double = 0)
        If aRet Is Nothing Then Exit Sub
        For Each code As String In aRet
            If Trim(code & "") = "" Then Continue For
            If Not pub_PurLineAdd(mydt2, code, ComboC09.SelectedValue & "", dblQty, dblPrice, dblC06) Then strmsg &= code & " "
        Next
        SubUnitPurToUnit()
        SamMoney(prosum, allsum)
    End Sub
End Class
