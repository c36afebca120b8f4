Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>Shows the current receipt (TBB014) of the list; OpBoolShowGrid loads its lines (TBB015), deposits and expenses;
    ''' bolCopy keeps them as the start of a new receipt.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim cur As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        Dim v = Function(c As String) If(cur Is Nothing, "", Trim(cur(c) & ""))
        TxtA01.Text = If(bolCopy, "", v("A01"))
        ComboA02.SelectedValue = v("A02")
        TxtC01.Text = If(bolCopy, CDays(), v("C01"))
        TxtC02.Text = v("C02") : LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text)
        TxtC04.Text = v("C04") : TxtC09.Text = v("C09") : TxtC11.Text = v("C11") : TxtC12.Text = v("C12") : TxtC13.Text = v("C13")
        txtC14.Text = v("C14") : txtC15.Text = v("C15") : TxtC23.Text = v("C23") : txtC34.Text = v("C34") : TxtC25.Text = v("C25")
        ComboC06.SelectedValue = v("C06") : ComboC18.SelectedValue = v("C18") : ComboC33.SelectedValue = v("C33")
        CheckBoxC30.Checked = v("C30") = "Y" : ckC36.Checked = v("C36") = "Y"
        If Not OpBoolShowGrid Then Exit Sub
        Dim no As String = If(cur Is Nothing, "", v("A01"))
        mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,a.C01,b.C01 as C01Name,a.C02,a.C03,a.C04," & Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C05,a.C06,a.C07,a.C08,a.C09,a.C10," &
            "0 as Amt,0 as Qty,'' as Loca,'' as LocaEdit,'' as 批號,'' as 有效日,'' as GS3,'' as GS4,a.C11 as op1,a.C13 as Flag,a.A03,a.C12" &
            " from ((TBB015 a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01) where a.A01=? order by a.A03", no)
        mydt2.Columns.Add("G1Image", GetType(Object)).SetOrdinal(ColImage)
        For Each c As DataColumn In mydt2.Columns : c.ReadOnly = False : Next
        mydtTBB014Dep = SqlTableP(AdoConn1, "select * from TBB014Dep where A01=?", If(bolCopy, "", no))
        mydtTBB014T = SqlTableP(AdoConn1, "select * from TBB014T where A01=?", If(bolCopy, "", no))
        mydt3 = SqlTableP(AdoConn1, "select 'DL' as G2D,a.C01 as SC01,b.C01,a.C02 as SC02,a.C08 as SC08 from TBB014S a left join TBA012 b on a.C01=b.A01 where a.A01=? order by a.A03", If(bolCopy, "", no))
        ShowLines()
        SamMoney2S() : SamMoney(prosum, allsum)
    End Sub

    ''' <summary>The lines (mydt2) in DataGridView1, where Flag, A03 and C12 follow the designer's columns, and the fees (mydt3, TBB014S)
    ''' in DataGridView2 in the G2Col order, with one blank fee line to pick a fee into when there is none.</summary>
    Private Sub ShowLines()
        If mydt3.Rows.Count = 0 Then mydt3.Rows.Add("DL", "", "", 0, "")
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
    End Sub

    ''' <summary>Puts the grid on the line of item code.</summary>
    Private Sub sub_ItemDataGridViewSelect(ByVal code As String)
        If code.Trim = "" Then Exit Sub
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Trim(r.Cells(ColC01).Value & "") = code.Trim Then DataGridView1.CurrentCell = r.Cells(ColC01Name) : Exit For
        Next
    End Sub

    ''' <summary>Browse buttons when bVal, save/cancel while adding or changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal : Ccopy.Visible = bVal
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal : Cquest.Visible = WithQuest AndAlso bVal
        cmdPrn.Visible = bVal AndAlso Not WithReport : cmdInput.Visible = bVal : cmdHelp.Visible = bVal : cmdClose.Visible = bVal
        TxtIn.Enabled = Not bVal
    End Sub

    ''' <summary>Starts a new receipt: today, this site, no lines.</summary>
    Private Sub add1()
        myDataFlag = 1
        subShowData(True, True)
        mydt2.Clear() : mydtTBB014Dep.Clear() : mydtTBB014T.Clear()
        TxtC02.Text = "" : LKC02.Text = "" : TxtC23.Text = "" : TxtC12.Text = "0" : TxtC13.Text = "0" : txtC34.Text = "0"
        ComboC18.SelectedValue = Fun_Days.PuWarehouse
        UnLocks() : SetButtons2(False)
        TxtC01.Focus()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        add1()
    End Sub

    ''' <summary>Adds items aRet as lines: sCode is the supplier's own code, dtP holds the item import's rows (A the code, F the quantity),
    ''' bolMerge adds the quantity to a line of the same item and lot.</summary>
    Private Sub SaleCodeAdd(ByRef aRet() As String, ByVal sCode As String, ByVal dtP As DataTable, ByVal bolInput As Boolean, ByVal dQty As Double, ByVal dPrice As Double,
                            ByVal s批號 As String, ByVal s有效日 As String, ByVal sGS As String, ByVal bolMerge As Boolean)
        If aRet Is Nothing Then Exit Sub
        For Each code As String In aRet
            If Trim(code & "") = "" Then Continue For
            Dim q As Double = dQty
            If bolInput AndAlso dtP IsNot Nothing AndAlso dtP.Columns.Count > 1 Then
                q = (From r In dtP.AsEnumerable Where Trim(r("A") & "") = code.Trim Select CDBL_X(r("F"))).Sum
            End If
            Dim hit = If(bolMerge, mydt2.Select("C01='" & code.Replace("'", "''") & "' and 批號='" & s批號.Replace("'", "''") & "'"), New DataRow() {})
            If hit.Length > 0 Then
                hit(0)("C04") = CDBL_X(hit(0)("C04")) + q
                hit(0)("C07") = CDBL_X(hit(0)("C04")) * CDBL_X(hit(0)("C05"))
                Continue For
            End If
            Dim it As DataTable = SqlTableP(AdoConn1, "select a.C01," & Ft_IIF_Isnull("x.C01", "''") & " as Unit from TBA011 a left join TBA105 x on a.C07=x.A01 where a.A01=?", code.Trim)
            If it.Rows.Count = 0 Then Continue For
            Dim n As DataRow = mydt2.NewRow
            For Each c As DataColumn In mydt2.Columns
                If c.DataType Is GetType(String) Then n(c) = ""
            Next
            n("G1D") = "DL" : n("C01") = code.Trim : n("C01Name") = it.Rows(0)("C01") & "" : n("Unit") = it.Rows(0)("Unit") & ""
            n("C02") = sCode : n("C03") = 0 : n("C04") = q : n("C05") = dPrice : n("C06") = 0 : n("C07") = q * dPrice
            n("批號") = s批號 : n("有效日") = s有效日 : n("GS3") = sGS
            mydt2.Rows.Add(n)
        Next
        SamMoney(prosum, allsum)
    End Sub
    Private Sub dg1_DataBindingComplete_sub()
        getGVHeadSum(DataGridView1, mydt2, True, ColC01, ColC01Name, ColC04, False, Nothing, False)
    End Sub

    ''' <summary>Receipt totals: prosum the quantity, allsum the amount of the lines (C07) as the goods (C04), and the receipt's total (本單總計) in TxtTotal.</summary>
    Private Sub SamMoney(ByRef rQty As Double, ByRef rAmt As Double)
        rQty = 0 : rAmt = 0
        For Each r As DataRow In mydt2.Rows
            rQty += CDBL_X(r(ColC04)) : rAmt += CDBL_X(r(ColC07))
        Next
        TxtC04.Text = FormatRound(rAmt, False, False)
        TxtTotal.Text = FormatRound(rAmt + CDBL_X(TxtC12.Text) + CDBL_X(TxtC13.Text) + CDBL_X(txtC14.Text) + CDBL_X(TxtC25.Text) - CDBL_X(txtC24.Text), False, False)
    End Sub
    ''' <summary>Deposits taken over from purchase orders (TBB014Dep.C02) into C24.</summary>
    Private Sub SamMoney2S()
        txtC24.Text = FormatRound((From r In mydtTBB014Dep.AsEnumerable Select CDBL_X(r("C02"))).Sum, False, False)
    End Sub
    ''' <summary>Expenses of other vendors spread on this receipt (TBB014T.C02) into C34.</summary>
    Private Sub SamMoney_C34()
        txtC34.Text = FormatRound((From r In mydtTBB014T.AsEnumerable Select CDBL_X(r("C02"))).Sum, False, False)
    End Sub

    ''' <summary>A line of the receipt rebuilt against a purchase order line (purNo/purSeq, bolPur): the ordered quantity,
    ''' the order's price and the quantity received on it.</summary>
    Private Sub set_DtData(ByVal bolPur As Boolean, ByRef dtDes As DataTable, ByVal sdr As DataRow, ByVal purQty As Integer, ByVal price As Double,
                           ByVal qty As Double, ByVal purNo As String, ByVal purSeq As String)
        If dtDes.Columns.Count = 0 Then dtDes = sdr.Table.Clone
        dtDes.ImportRow(sdr)
        Dim n As DataRow = dtDes.Rows(dtDes.Rows.Count - 1)
        n("C03") = purQty : n("C04") = qty : n("C05") = price : n("C07") = qty * price
        n("C08") = If(bolPur, purNo, "") : n("C09") = If(bolPur, purSeq, "")
    End Sub

    ''' <summary>Goods taken in from a file: columns C01 item, C04 quantity, C05 price, 批號, 有效日.</summary>
    Private Sub SaleCodeAdd_ImRe_Import(ByVal dt As DataTable)
        For Each r As DataRow In dt.Rows
            SaleCodeAdd({r("C01") & ""}, "", Nothing, False, CDBL_X(r("C04")), CDBL_X(r("C05")),
                        If(dt.Columns.Contains("批號"), r("批號") & "", ""), If(dt.Columns.Contains("有效日"), r("有效日") & "", ""), "", False)
        Next
    End Sub

    ''' <summary>The supplier (TBA006Item) of the item scanned, when the receipt has none yet: notype "A" by item code, else by barcode.</summary>
    Private Sub getsupinbarcode(ByVal notype As String, ByVal code As String)
        Dim dt As DataTable = SqlTableP(AdoConn1, "select c.A01,c.C02 from ((TBA011 a inner join TBA006Item b on a.A01=b.A02) inner join TBA006 c on b.A01=c.A01) where a." &
                                        If(notype = "A", "A01", "C30") & "=?", code)
        If dt.Rows.Count = 0 Then Exit Sub
        TxtC02.Text = dt.Rows(0)("A01") & "" : LKC02.Text = dt.Rows(0)("C02") & ""
    End Sub

    ''' <summary>Average cost needs a price on each line received; rMsg names the first line without one.</summary>
    Private Function gb1Average(ByRef rMsg As String) As Boolean
        rMsg = ""
        For Each r As DataRow In mydt2.Rows
            If CDBL_X(r(ColC04)) > 0 AndAlso CDBL_X(r(ColC05)) < 0 Then rMsg = fw("進貨單價不可小於零:") & " " & r(ColC01Name) : Return False
        Next
        Return True
    End Function

    ''' <summary>Keeps the storage place (TBA011Loca: A01 item, A02 site, C01 place) where the item was put in this site.</summary>
    Private Function pri_Auto_Item_Up_儲位(ByVal wh As String, ByVal item As String, ByVal loca As String, ByRef rMsg As String) As Boolean
        rMsg = ""
        If loca.Trim = "" Then Return True
        Try
            If SqlExecP(AdoConn1, "update TBA011Loca set C01=? where A01=? and A02=?", loca.Trim, item, wh) = 0 Then
                SqlExecP(AdoConn1, "insert into TBA011Loca (A01,A02,C01) values (?,?,?)", item, wh, loca.Trim)
            End If
            Return True
        Catch ex As Exception
            rMsg = ex.Message : Return False
        End Try
    End Function
End Class
