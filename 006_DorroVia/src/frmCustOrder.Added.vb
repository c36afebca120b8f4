Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the order form modally on one order, as frmCustOrderDelete.gHelp does, with the
    ''' listing's where clause; main_del and oprefdtill_Item_Edit carry back whether the order was
    ''' deleted and whether its items changed.
    ''' </summary>
    Public Function gHelp(ByVal ByCustOrderID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal boldel As Boolean = False, Optional ByRef main_del As Boolean = False, Optional ByRef oprefdtill_Item_Edit As Boolean = False, Optional ByVal edit_state As Boolean = False, Optional ByVal byA01indata As String = "", Optional ByVal by_whereTSQL As String = "") As Boolean
        mydtill_Item_Edit = False
        PrileByCustOK = False
        myleHp = True
        myA01indata = byA01indata
        my_whereTSQL = by_whereTSQL
        PriByCustOrderID = ByCustOrderID
        PribolEdit = bolEdit
        PribolDel = boldel
        edit_state1 = edit_state
        ShowDialog()
        main_del = xdel
        oprefdtill_Item_Edit = mydtill_Item_Edit
        Return PrileByCustOK
    End Function

    ''' <summary>
    ''' Opens the form straight on a new order (my_autoadd).
    ''' </summary>
    Public Function gHelp_add() As Boolean
        Try
            my_autoadd = True
            ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>up1 rebuilds the totals from the grids, mid1 the tax, down1 the amount due (see pub_SamMoney).</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, AddressOf custax)
        Fun_App.STKCOLOR(myDataFlag, 2, 3, 4, ItemColINV, DataGridView2, Me)
    End Sub

    ''' <summary>The tax of the order, split only when tax is charged (PuC19 "A") and the customer is not exempt (PPC61 "A").</summary>
    Private Sub custax()
        Dim total As String = (CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text)).ToString
        If PuC19 = "A" AndAlso PPC61 <> "A" Then
            Dim a As String = "", b As String = "", c As String = "", taxPer As Boolean
            Dim free = mydt3.AsEnumerable().Where(Function(x) x("free").ToString.Trim = "Y")
            fun_get稅額計算(a, b, c, total, free.Sum(Function(x) CDBL_X(x("C04"))).ToString, free.Count, taxPer)
            Txttax1.Text = FormatRound(a, False, False) : Txttax2.Text = FormatRound(b, False, False) : Txttax3.Text = FormatRound(c, False, False)
        Else
            Txttax1.Text = FormatRound(total, False, False) : Txttax2.Text = FormatRound("0", False, False) : Txttax3.Text = FormatRound(total, False, False)
        End If
        LinkTax2.Enabled = PPC61 <> "A"
        LinkTax2.Text = fw(If(PPC61 = "A", "顧客不計稅", "稅額"))
    End Sub

    ''' <summary>The order's items (TBB011L with their batch keys TBB011LGS, and the parts of combinations TBB011LGR) with stock at dx_house and elsewhere, in the grid's column order (ItemColxx).</summary>
    Private Sub ShowGrid2()
        pub_FillLines(mydt3, ItemLinesSql(dx_house), ItemLinesArgs(TxtA01.Text, ComboA02.SelectedValue & "", dx_house))
        If mydt3.Rows.Count = 0 Then
            Dim r As DataRow = mydt3.NewRow
            For Each c As DataColumn In mydt3.Columns
                If c.ColumnName <> "G2Image" Then r(c) = If(c.DataType Is GetType(String), CObj(""), CObj(0))
            Next
            r("G2D") = "DL" : r("C06") = 100 : r("C13") = ctime4(0, "")
            mydt3.Rows.Add(r)
        End If
        DataGridView2.DataSource = mydt3
        With DataGridView2
            If .Tag = "" Then
                .Tag = "1"
                For Each h In {({ItemColDL, "+"}), ({ItemColImage, "商品"}), ({ItemColC01, "代碼"}), ({ItemColC01Name, "名稱"}), ({ItemColC02, "數量"}), ({ItemColUnit, "單位"}), ({ItemColC03, "單價"}),
                               ({ItemColC04, "金額"}), ({ItemColC06, "折%"}), ({9, "批號"}), ({ItemColC05Name, "服務員"}), ({ItemColFlag, "摘要"}), ({ItemColC17, "組合品"})}
                    .Columns(CInt(h(0))).HeaderText = fw(CStr(h(1)))
                Next
                .Columns(ItemCol有效日).HeaderText = pub_有效日
                fw_gridhand(DataGridView2)
            End If
            .RowHeadersWidth = 25
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).Visible = {ItemColDL, ItemColC01, ItemColC01Name, ItemColC02, ItemColUnit, ItemColC03, ItemColC04, ItemColC06, ItemColC05Name, ItemColFlag}.Contains(i) OrElse
                    (i = ItemColImage AndAlso PubItemImageShow) OrElse (i = ItemColC17 AndAlso PuC703 = "A") OrElse (i = 9 AndAlso PuC841 = "A") OrElse (i = ItemCol有效日 AndAlso PuC842 = "A")
                If {ItemColC02, ItemColC03, ItemColC04, ItemColC06}.Contains(i) Then .Columns(i).DefaultCellStyle.Format = PubNumericGrid
            Next
            If PuC101 = "B" Then .Columns(ItemColUnit).Visible = False
            .Columns(ItemColC01Name).Width = CInt((DataGridView2.Width - 55) / 7 * 2) + 40
            If PubItemImageShow Then load_pic_x = 0 : grid_load_pic(DataGridView2, mydt3, ItemColImage, 15, "C01")
        End With
    End Sub

    ''' <summary>The items of order A01/A02 (TBB011L with batch keys TBB011LGS, then the parts of combinations TBB011LGR) with stock at house
    ''' and elsewhere, in the grid's column order (ItemColxx); frmRepair shows its items (tb TBB181, keys TBB181GS, no TBB011LGR) the same way.
    ''' Its ? parameters are ItemLinesArgs.</summary>
    Friend Shared Function ItemLinesSql(ByVal house As String, Optional ByVal tb As String = "TBB011L") As String
        Dim part As String = "select 'DL' as G2D," & Ft_ImageCol() & " as G2Image,rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,a.C02," & Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C03,a.C04,a.C06,{0} as GS1,{1} as GS2," &
            "a.C07,a.C08,a.C10,a.C05," & Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,b.C04 as kindid,b.C06 as staffp,a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,a.C18 as G2Flag,{2} as C17,'' as C17List," &
            Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C04", "0") & " as pur," & Ft_IIF_Isnull("d.C03", "0") & " as ord,b.C09 as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,a.C02 as C02Old,b.C59 as free," &
            Ft_IIF_Isnull("e.C01", "'0'") & " as uninv," & Ft_IIF_Isnull("e.C03", "'0'") & " as unord," & Ft_IIF_Isnull("e.C04", "'0'") & " as unpur,a.C19 as DisType,a.C20 as DisCode,a.C21 as DisDelID," & Ft_IIF_Isnull("a.C26", "0") & " as DedPoint,'' as Loca"
        Dim where As String = " where a.A01=? and a.A02=?", c17 As String = " and " & Ft_IIF_Isnull("a.C17", "''")
        Dim other As String = "(select A01,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04 from TBB005 where A03<>? group by A01)"
        Dim lines As String = String.Format(part, "rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ")", "rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ")", "rtrim(a.C17)") &
            " from ((((((" & tb & " a left join TBA011 b on a.C01=b.A01) left join " & tb & "GS a2 on a.A01=a2.A01 and a.A03=a2.A03) left join TBA105 x on b.C07=x.A01) left join TBA007 c on a.C05=c.A01)" &
            " left join " & Ft_TBB5_A01C01(house, False) & " d on a.C01=d.A01) left join " & other & " e on a.C01=e.A01)" & where
        If tb <> "TBB011L" Then Return lines & " order by " & ItemColA03 + 1
        Return lines & c17 & "=''" &
            " union all " & String.Format(part, "''", "''", "'組合品'") &
            " from (((((TBB011LGR a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01) left join TBA007 c on a.C05=c.A01)" &
            " left join " & Ft_TBB5_A01C01(house, True) & " d on a.C01=d.A01) left join " & other & " e on a.C01=e.A01)" & where & c17 & "<>'' order by " & ItemColA03 + 1
    End Function

    ''' <summary>The values of ItemLinesSql's parameters for order A01/A02 and stock at house.</summary>
    Friend Shared Function ItemLinesArgs(ByVal A01 As String, ByVal A02 As String, ByVal house As String, Optional ByVal tb As String = "TBB011L") As Object()
        Dim one() As Object = {Trim(house & ""), Trim(A01 & ""), Trim(A02 & "")}
        Return If(tb <> "TBB011L", one, one.Concat(one).ToArray)
    End Function

    ''' <summary>The parts of the order's combination items (TBB011LGR) that ShowGrid2 does not list (no C17), kept with the order when it is saved.</summary>
    Private Sub ShowGrid3()
        mydt4 = SqlP_Table(AdoConn1, "select a.C01,a.C02,a.C03,a.C04,a.C05,a.C06,a.C13,a.C18 from TBB011LGR a where a.A01=? and a.A02=? and " & Ft_IIF_Isnull("a.C17", "''") & "=''", TxtA01.Text.Trim, ComboA02.SelectedValue & "")
    End Sub

    ''' <summary>While the order is edited the 摘要 and 使用商品 cells of the services (dg1) and the 摘要 and 明細 cells of the items (dg2) are buttons.</summary>
    Private Sub CG_DGTYPE(Optional ByVal dg1 As Boolean = True, Optional ByVal dg2 As Boolean = True)
        If dg1 Then dg_type_to_btn(DataGridView1, "G1Flag", True) : dg_type_to_btn(DataGridView1, "C43", True)
        If dg2 Then dg_type_to_btn(DataGridView2, "G2Flag", True) : dg_type_to_btn(DataGridView2, "C17List", True)
    End Sub
End Class
