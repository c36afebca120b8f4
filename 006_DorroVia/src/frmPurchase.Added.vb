Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    Private Sub show_should(ByVal deposit As Object, ByVal paid As Object)
        pub_應付狀態(LabelPAY1, deposit, paid)
    End Sub

    ''' <summary>Add mode: a blank purchase order, numbered on saving, dated today, for the user's warehouse, with no lines.</summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays()
        ComboA02.SelectedValue = "A" : ComboC09.SelectedValue = PuWarehouse
        LabelPAY1.Text = "" : LabelPAY1.Tag = ""
        pub_PurLines(mydt2, "TBB023", "", "A", PuWarehouse)
        DataGridView1.DataSource = mydt2
        UnLocks()
        pub_SetButtons2(Me, False, False, False)
        TxtIn.Focus()
    End Sub

    ''' <summary>The lines chosen in the import dialog (column 0 item code, 1 quantity, 2 price) added to the new order.</summary>
    Private Sub SaleCodeAdd_pur_Import(ByVal dt As DataTable)
        Dim msg As String = ""
        For Each r As DataRow In dt.Rows
            If Trim(r(0) & "") = "" Then Continue For
            If Not pub_PurLineAdd(mydt2, Trim(r(0) & ""), ComboC09.SelectedValue & "", If(dt.Columns.Count > 1, CDBL_X(r(1)), 1), If(dt.Columns.Count > 2, CDBL_X(r(2)), 0)) Then msg &= r(0) & " "
        Next
        SubUnitPurToUnit()
        If msg <> "" Then MsgBox_fw(fw("商品資料不存在:") & msg)
    End Sub

    ''' <summary>The current purchase order of myRS (TBB022) in the header with its payment state, blank when there is none; with
    ''' OpBoolShowGrid its lines (TBB023). A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        LKC02.Text = SqlP_Get(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        LabC08.Text = GetEmpIDName(TxtC08.Text.Trim)
        Dim pay As DataTable = SqlP_Table(AdoConn1, "select C25,C29 from TBB022 where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        If pay.Rows.Count > 0 Then show_should(pay.Rows(0)("C25"), pay.Rows(0)("C29")) Else LabelPAY1.Text = "" : LabelPAY1.Tag = ""
        If OpBoolShowGrid Then
            pub_PurLines(mydt2, "TBB023", TxtA01.Text, ComboA02.SelectedValue & "", ComboC09.SelectedValue & "")
            DataGridView1.DataSource = mydt2
            SubUnitPurToUnit()
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub
End Class
