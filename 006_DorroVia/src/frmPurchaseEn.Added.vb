Partial Public Class frmPurchaseEn
    Inherits System.Windows.Forms.Form

    ''' <summary>The current purchase order of myRS (TBB022Q) in the header, blank when there is none; with OpBoolShowGrid its
    ''' lines (TBB023Q). A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        LKC02.Text = SqlP_Get(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        LabC08.Text = GetEmpIDName(TxtC08.Text.Trim)
        If OpBoolShowGrid Then
            pub_PurLines(mydt2, "TBB023Q", TxtA01.Text, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "")
            DataGridView1.DataSource = mydt2
            SubUnitPurToUnit()
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub
End Class
