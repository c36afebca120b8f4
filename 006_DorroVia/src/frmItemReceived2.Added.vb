Partial Public Class frmItemReceived2

    ''' <summary>Shows the current receipt (TBB014) of the list; OpBoolShowGrid loads its lines (TBB015); bolCopy starts a new receipt from them.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim cur As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, cur)
        If bolCopy Then TxtA01.Text = ""
        LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        CheckBoxC30.Checked = cur IsNot Nothing AndAlso Trim(cur("C30") & "") = "Y"
        If Not OpBoolShowGrid Then Exit Sub
        mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,a.C01,b.C01 as C01Name,a.C02,a.C03,a.C04," & Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C05,a.C06,a.C07,a.C08,a.C09,a.C10," &
            "0 as Amt,0 as Qty,a.C11 as op1,a.C13 as Flag,a.A03,a.C12 from ((TBB015 a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01)" &
            " where a.A01=? and a.A02=? order by a.A03", If(cur Is Nothing, "", Trim(cur("A01") & "")), If(cur Is Nothing, "", Trim(cur("A02") & "")))
        mydt2.Columns.Add("G1Image", GetType(Object)).SetOrdinal(ColImage)
        For Each c As DataColumn In mydt2.Columns : c.ReadOnly = False : Next
        mydt3 = SqlTableP(AdoConn1, "select 'DL' as G2D,a.C01,b.C01 as C01Name,a.C02,a.C03,a.C04,a.C06 as NC02,a.C08 from TBB014S a left join TBA012 b on a.C01=b.A01" &
            " where a.A01=? and a.A02=? order by a.A03", TxtA01.Text.Trim, If(cur Is Nothing, "", Trim(cur("A02") & "")))
        ShowLines()
    End Sub

    ''' <summary>The lines (mydt2) in DataGridView1 and the receipt's fees (mydt3, TBB014S: NC02 the amount in NTD) in DataGridView2
    ''' in the Col2 order; SamMoney2 gives their sum as the other fees (C12).</summary>
    Private Sub ShowLines()
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
    End Sub

    Private Sub LockFields(ByVal bolLock As Boolean)
        For Each t As TextBox In {TxtC01, TxtC02, TxtC04, TxtC09, TxtC11, TxtC13, txtC14, txtC15}
            t.ReadOnly = bolLock : t.BackColor = If(bolLock, LockColor, UnLockColor)
        Next
        ComboC18.Enabled = Not bolLock : CheckBoxC30.Enabled = Not bolLock
        DataGridView1.ReadOnly = bolLock
    End Sub
    Private Sub Locks()
        LockFields(True)
    End Sub
    Private Sub UnLocks()
        LockFields(False)
    End Sub

    ''' <summary>Browse buttons when bVal, save/cancel while changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal : Ccopy.Visible = bVal
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal : Cquest.Visible = WithQuest AndAlso bVal
        cmdPrn.Visible = bVal AndAlso Not WithReport : cmdInput.Visible = bVal : cmdHelp.Visible = bVal : cmdClose.Visible = bVal
    End Sub

    ''' <summary>A line rebuilt against a purchase order line (purNo/purSeq when bolPur): the ordered quantity and the quantity received on it.</summary>
    Private Sub set_DtData(ByVal bolPur As Boolean, ByRef dtDes As DataTable, ByVal sdr As DataRow, ByVal purQty As Object, ByVal qty As Double,
                           ByVal purNo As String, ByVal purSeq As String)
        If dtDes.Columns.Count = 0 Then dtDes = sdr.Table.Clone
        dtDes.ImportRow(sdr)
        Dim n As DataRow = dtDes.Rows(dtDes.Rows.Count - 1)
        n("C03") = CDBL_X(purQty) : n("C04") = qty : n("C07") = qty * CDBL_X(n("C05"))
        n("C08") = If(bolPur, purNo, "") : n("C09") = If(bolPur, purSeq, "")
    End Sub
End Class
