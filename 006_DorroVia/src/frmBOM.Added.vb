Partial Public Class frmBOM
    ''' <summary>
    ''' Adds the items aRet (TBA011) as lines before the first blank line: quantity 1 in the item's unit, its purchase unit (TBA115),
    ''' last purchase price (C05) and stock at the store of ComboC32; batch and expiry as given.
    ''' </summary>
    Private Sub SaleCodeAdd(ByRef aRet() As String, ByRef strmsg As String, ByVal s批號 As String, ByVal s有效日 As String, ByVal sGS As String, Optional ByVal dblQty As Double = 1)
        If aRet Is Nothing Then Exit Sub
        Dim at As Integer = mydt2.Rows.Count
        For i As Integer = 0 To mydt2.Rows.Count - 1
            If Trim(mydt2.Rows(i)("C01") & "") = "" Then at = i : Exit For
        Next
        For i As Integer = UBound(aRet) To 0 Step -1
            If Trim(aRet(i) & "") = "" Then Continue For
            Dim it As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C05," & Ft_IIF_Isnull("k.C01", "''") & " as Unit," & Ft_IIF_Isnull("g.C01", "''") & " as UnitPur," &
                Ft_IIF_Isnull("g.C04", "1") & " as UnitQty,(select sum(C01) from TBB005 where A01=a.A01 and A03=?) as Qty from (TBA011 a left join TBA105 k on a.C07=k.A01) left join TBA115 g on a.C58=g.A01 where a.A01=?",
                ComboC32.SelectedValue & "", aRet(i).Trim)
            If it.Rows.Count = 0 Then strmsg &= aRet(i) & " " : Continue For
            Dim s As DataRow = it.Rows(0), r As DataRow = mydt2.NewRow
            r("G1D") = "DL" : r("C01") = Trim(s("A01") & "") : r("C01Name") = Trim(s("C01") & "")
            r("C02") = Trim(s("Unit") & "") : r("Unit") = r("C02") : r("UnitPur") = Trim(s("UnitPur") & "") : r("UnitQty") = CDBL_X(s("UnitQty"))
            r("C03") = dblQty : r("C04") = CDBL_X(s("C05")) : r("C05") = RoundS(dblQty * CDBL_X(s("C05")), intRound) : r("C06") = 0
            r("PurQty") = 0 : r("PurQtyMod") = 0 : r("Qty") = CDBL_X(s("Qty"))
            r("批號") = s批號 : r("有效日") = s有效日 : r("GS3") = "" : r("GS4") = "" : r("Flag") = "" : r("A03") = 0
            mydt2.Rows.InsertAt(r, at)
        Next
    End Sub

    ''' <summary>The lines chosen in the import dialog (column 0 item code, column 1 quantity) into the new order.</summary>
    Private Sub SaleCodeAdd_Bom_Import(ByVal dt As DataTable)
        Dim msg As String = ""
        For Each r As DataRow In dt.Rows
            If Trim(r(0) & "") = "" Then Continue For
            SaleCodeAdd({Trim(r(0) & "")}, msg, "", "", "", If(dt.Columns.Count > 1, CDBL_X(r(1)), 1))
        Next
        If msg <> "" Then MsgBox_fw(fw("商品資料不存在:") & msg)
    End Sub
End Class
