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
        ButtonInvalid.Visible = myDataFlag = 0 AndAlso TxtA01.Text.Trim <> "" AndAlso TxtC06.Text.Trim = "1"
        ButtonInvalidUn.Visible = myDataFlag = 0 AndAlso TxtA01.Text.Trim <> "" AndAlso TxtC06.Text.Trim = "9"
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

    ''' <summary>
    ''' 不需要申購 ("9") and 繼續申購 ("1"): the shown requisition's state (TBB022L C06), after asking; a requisition turned into a
    ''' purchase order ("2") keeps its state. A dropped one is refused by 編輯 and 刪除 (ChackDataDelete) until it is taken up again.
    ''' </summary>
    Private Sub pri_RequisitionState(ByVal c06 As String, ByVal what As String)
        If myDataFlag <> 0 OrElse myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A02 As String = ComboA02.SelectedValue & ""
        If SqlValueP(AdoConn1, "select C06 from TBB022L where A01=? and A02=?", TxtA01.Text.Trim, A02).Trim = "2" Then MsgBox_fw(fw("已轉採購單.無法異動!!"), MsgBoxStyle.OkOnly, "") : Exit Sub
        If MsgBox_fw(what & " " & TxtA01.Text.Trim & " ?", MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
        Try
            SqlExecP(AdoConn1, "update TBB022L set C06=? where A01=? and A02=?", c06, TxtA01.Text.Trim, A02)
            CType(myRS.Current, DataRowView)("C06") = c06
            subShowData(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
