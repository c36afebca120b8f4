Imports EZTSlogic
Partial Public Class frmBOMItemReceived
    ''' <summary>Shows the current receipt (every TxtXnn/ComboXnn of column Xnn, the supplier's name) and, with bolGrid, its lines; a copy keeps the lines of the source under a new number.</summary>
    Public Sub subShowData(Optional ByVal bolGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        If myRS.Count = 0 Then ComboC18.SelectedValue = PuWarehouse
        LKC02.Text = SqlP_Get(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text.Trim)
        ShowPicbox()
        If bolGrid Then ShowGrid(bolCopy)
        If bolCopy Then TxtA01.Text = fw("自動編號")
    End Sub

    ''' <summary>bVal True is browse mode (moving and the document buttons), False editing (save and cancel only).</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdHelp, cmdPrn, cmdClose, cmdZero}
            b.Visible = bVal
        Next
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        cmdPAdd.Visible = Not bVal : cmdPurClear.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = False
    End Sub

    ''' <summary>Puts the cursor on the line of item strItemID.</summary>
    Private Sub sub_ItemDataGridViewSelect(ByVal strItemID As String)
        If Trim(strItemID & "") = "" Then Exit Sub
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If Trim(DataGridView1.Rows(i).Cells(ColC01).Value & "").ToUpper = strItemID.Trim.ToUpper Then
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(ColC01)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Starts a new receipt: blank header dated today at the login store, one empty line, fields open for entry.</summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            pub_ShowRecord(Me, Nothing)
            TxtA01.Text = fw("自動編號")
            TxtC01.Text = Cdays()
            ComboC18.SelectedValue = PuWarehouse
            LKC02.Text = ""
            mydtTBB014Dep.Clear()
            myDataFlag = 1
            ShowGrid()
            UnLocks()
            SetButtons2(False)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the items aRet (TBA011) as lines before the first blank one: quantity 1 (with bolInput, the quantity of the item in
    ''' dtP, columns A01 and Qty), the last purchase price C05 and stock at the receipt's store.
    ''' </summary>
    Private Sub SaleCodeAdd(ByRef aRet() As String, ByVal strMsg As String, ByVal dtP As DataTable, ByVal bolInput As Boolean)
        If aRet Is Nothing Then Exit Sub
        Dim at As Integer = mydt2.Rows.Count
        For i As Integer = 0 To mydt2.Rows.Count - 1
            If Trim(mydt2.Rows(i)(ColC01) & "") = "" Then at = i : Exit For
        Next
        For i As Integer = UBound(aRet) To 0 Step -1
            If Trim(aRet(i) & "") = "" Then Continue For
            Dim it As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C05," & Ft_IIF_Isnull("k.C01", "''") & " as Unit,a.C09,(select sum(C01) from TBB005 where A01=a.A01 and A03=?) as Qty" &
                " from TBA011 a left join TBA105 k on a.C07=k.A01 where a.A01=?", ComboC18.SelectedValue & "", aRet(i).Trim)
            If it.Rows.Count = 0 Then Continue For
            Dim q As Double = 1
            If bolInput AndAlso dtP IsNot Nothing Then
                Dim f() As DataRow = dtP.Select("A='" & aRet(i).Trim.Replace("'", "''") & "'")
                If f.Length > 0 AndAlso dtP.Columns.Contains("F") Then q = CDBL_X(f(0)("F"))
            End If
            Dim s As DataRow = it.Rows(0), r As DataRow = mydt2.NewRow
            r(ColDel) = "DL" : r(ColC01) = Trim(s("A01") & "") : r(ColC01Name) = Trim(s("C01") & "") : r(ColC02) = "" : r(ColC03) = 0
            r(ColC04) = q : r(ColUnit) = Trim(s("Unit") & "") : r(ColC05) = CDBL_X(s("C05")) : r(ColC06) = 100 : r(ColC07) = RoundS(q * CDBL_X(s("C05")), intRound)
            r(ColC08) = "" : r(ColC09) = 0 : r(ColC10) = 0 : r(ColAmt) = CDBL_X(s("C09")) : r(ColQty) = CDBL_X(s("Qty"))
            r(Col批號) = "" : r(Col有效日) = "" : r(Col_GS3) = "" : r(Col_GS4) = "" : r(Colop1) = 0 : r(ColFlag) = "" : r(ColA03) = 0 : r(ColC12) = 0
            mydt2.Rows.InsertAt(r, at)
        Next
        SamMoney2S()
    End Sub

    ''' <summary>A line of dt for purchase-order line byPO/byPOSeq: a copy of item line r with the quantity taken from the order and its price.</summary>
    Private Sub set_DtData(ByVal bolNew As Boolean, ByVal dt As DataTable, ByVal r As DataRow, ByVal by採購數 As Object, ByVal by單價 As Double, ByVal byQty As Double, ByVal byPO As Object, ByVal byPOSeq As Object)
        Dim n As DataRow = dt.NewRow
        n.ItemArray = r.ItemArray
        n(ColC04) = byQty : n(ColC05) = by單價 : n(ColC07) = RoundS(byQty * by單價 * CDBL_X(r(ColC06)) / 100, intRound)
        n(ColC08) = Trim(byPO & "") : n(ColC09) = CDBL_X(byPOSeq)
        dt.Rows.Add(n)
    End Sub

    ''' <summary>Totals of the receipt: goods TxtC04 from the lines (C07), deposits used txtC24 (mydtTBB014Dep.C02) and the amount owed TxtTotal.</summary>
    Private Sub SamMoney2S()
        TxtC04.Text = FormatRound(RoundS(mydt2.AsEnumerable().Where(Function(x) x.RowState <> DataRowState.Deleted).Sum(Function(x) CDBL_X(x(ColC07))), intRound), False, False)
        txtC24.Text = FormatRound(mydtTBB014Dep.AsEnumerable().Where(Function(x) x.RowState <> DataRowState.Deleted AndAlso x.Table.Columns.Contains("C02")).Sum(Function(x) CDBL_X(x("C02"))), False, False)
        TxtTotal.Text = FormatRound(CDBL_X(TxtC04.Text) + CDBL_X(TxtC12.Text) + CDBL_X(TxtC13.Text) + CDBL_X(txtC14.Text) + CDBL_X(TxtC25.Text) - CDBL_X(txtC24.Text), False, False)
    End Sub

    ''' <summary>
    ''' Rewrites the lines of the receipt (TBB015, batch keys TBB015GS) from the grid, skipping lines without an item or quantity,
    ''' and puts the goods total on its header (TBB014.C04, C16 the amount owed); False with referrMessage when none is left or an item is unknown.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB, ByRef referrMessage As String) As Boolean
        Try
            Dim a01 As String = TxtA01.Text.Trim, a02 As String = ComboA02.SelectedValue & ""
            SqlP_Exec(DB, "delete from TBB015 where A01=? and A02=?", a01, a02)
            SqlP_Exec(DB, "delete from TBB015GS where A01=?", a01)
            Dim n As Integer = 0, sum As Double = 0
            For Each r As DataRow In mydt2.Rows
                If r.RowState = DataRowState.Deleted OrElse Trim(r(ColC01) & "") = "" OrElse CDBL_X(r(ColC04)) = 0 Then Continue For
                If SqlP_Get(DB, "select A01 from TBA011 where A01=?", Trim(r(ColC01) & "")) = "" Then Throw New Exception(Trim(r(ColC01) & "") & ",商品資料不存在.")
                n += 1
                SqlP_Exec(DB, "insert into TBB015 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                          a01, a02, n, Trim(r(ColC01) & ""), r(ColC02) & "", CDBL_X(r(ColC03)), CDBL_X(r(ColC04)), CDBL_X(r(ColC05)), CDBL_X(r(ColC06)), CDBL_X(r(ColC07)),
                          r(ColC08) & "", CDBL_X(r(ColC09)), CDBL_X(r(ColC10)), CDBL_X(r(Colop1)), CDBL_X(r(ColC12)), r(ColFlag) & "")
                SqlP_Exec(DB, "insert into TBB015GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,?,?,?,0,'','','')",
                          a01, a02, n, Trim(r(ColC01) & ""), ComboC18.SelectedValue & "", Trim(r(Col批號) & "").ToUpper, r(Col有效日) & "", r(Col_GS3) & "", r(Col_GS4) & "", CDBL_X(r(ColC04)))
                sum += CDBL_X(r(ColC07))
            Next
            If n = 0 Then Throw New Exception("錯誤!!無任何明細資料，或進貨數量都為 0，無法存檔!!")
            SqlP_Exec(DB, "update TBB014 set C04=?,C16=C12+C13+C14+C25+?-C24 where A01=? and A02=?", RoundS(sum, intRound), RoundS(sum, intRound), a01, a02)
            Return True
        Catch ex As Exception
            referrMessage = ex.Message
            Return False
        End Try
    End Function
End Class
