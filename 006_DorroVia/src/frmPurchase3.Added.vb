Partial Public Class frmPurchase3
    Inherits System.Windows.Forms.Form

    ''' <summary>The current purchase order of myRS (TBB022) in the header, blank when there is none; with OpBoolShowGrid its
    ''' lines (TBB023), each quantity split into packs and loose units. A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        LKC02.Text = SqlP_Get(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        LabC08.Text = GetEmpIDName(TxtC08.Text.Trim)
        If myRS.Count > 0 Then
            Dim pay As DataTable = SqlP_Table(AdoConn1, "select C25,C29 from TBB022 where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            If pay.Rows.Count > 0 Then show_should(pay.Rows(0)("C25"), pay.Rows(0)("C29")) Else LabelPAY1.Text = "" : LabelPAY1.Tag = ""
        End If
        If OpBoolShowGrid Then
            pub_PurLines(mydt2, "TBB023", TxtA01.Text, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "")
            DataGridView1.DataSource = mydt2
            SubUnitPurToUnit()
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub

    Private Sub show_should(ByVal deposit As Object, ByVal paid As Object)
        pub_應付狀態(LabelPAY1, deposit, paid)
    End Sub
    Private Sub ClearPicbox()
        If PuC772 = "A" Then
            objPicBox.prtxtPhoto1 = "" : objPicBox.prtxtPhoto2 = "" : objPicBox.prtxtPhoto3 = ""
        End If
    End Sub
End Class
