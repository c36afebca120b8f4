' Adding stock items and combination items to the item lines of the sale, return and quotation screens.
Partial Module Fun_AppSale
    ''' <summary>
    ''' The items aRet (TBA011 codes) as new lines of mydt3, byQty each, at the price of warehouse o_byWareHouse (else the item's
    ''' C09; by員工價: the staff price C06; byPrice when not 0; divided by the rate bydec匯率), with the stock of byWareHouse;
    ''' sold by Emp ("code|name") or the chosen salesperson; a pickup ticket (byleType提貨) costs nothing. lcd1 shows the last one.
    ''' </summary>
    Public Sub SaleItemAdd(ByRef aRet() As String, ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView2 As DataGridView,
                           ByVal ItemColImage As Integer, ByVal byWareHouse As String, ByRef formx As Form, Optional ByVal byleType提貨 As Boolean = False,
                           Optional ByVal by員工價 As Boolean = False, Optional ByRef lcd1 As String = "", Optional ByVal bydec匯率 As Decimal = 1,
                           Optional ByVal Emp As String = "", Optional ByVal o_byWareHouse As String = "", Optional ByVal by顧客 As String = "",
                           Optional ByVal byQty As Double = 1, Optional ByVal byPrice As Double = 0, Optional ByVal by批號 As String = "",
                           Optional ByVal by有效日 As String = "", Optional ByVal byGS As String = "", Optional ByVal le1 As Boolean = False,
                           Optional ByVal le2 As Boolean = False, Optional ByVal le3 As Boolean = False)
        If aRet Is Nothing Then Exit Sub
        Dim codes As String() = aRet.Where(Function(x) Trim(x & "") <> "").Select(Function(x) x.Trim).ToArray
        If codes.Length = 0 Then Exit Sub
        If o_byWareHouse & "" = "" Then o_byWareHouse = byWareHouse
        If bydec匯率 = 0 Then bydec匯率 = 1
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C04 as kindid,a.C06 as staffp," & Ft_IIF_Isnull("e.C09", "a.C09") & " as C09," &
            Ft_IIF_Isnull("b.C01", "''") & " as Unit," & Ft_IIF_Isnull("c.C01", "0") & " as inv," & Ft_IIF_Isnull("c.C03", "0") & " as ord," &
            Ft_IIF_Isnull("c.C04", "0") & " as pur,a.C59 as free,a.C46 as short1 from (((TBA011 a left join TBA105 b on a.C07=b.A01)" &
            " left join " & MLogin.Ft_TBB5_A01C01(byWareHouse) & " c on a.A01=c.A01) left join " & Fun_App9.Ft_TBA011_WHC09(o_byWareHouse) & " e on a.A01=e.A01)" &
            " where a.A01 in (" & String.Join(",", codes.Select(Function(x) "?")) & ")", codes.Cast(Of Object).ToArray)
        For i As Integer = 0 To codes.Length - 1
            Dim m As DataRow = dt.AsEnumerable().FirstOrDefault(Function(x) Trim(x("A01") & "") = codes(i))
            If m Is Nothing Then Continue For
            Dim price As Double = If(byPrice <> 0, byPrice, If(by員工價, CDBL_X(m("staffp")), CDBL_X(m("C09"))))
            price = RoundS(price / bydec匯率, PuC748)
            If byleType提貨 Then price = 0
            Dim r As DataRow = mydt3.NewRow
            Dim emp1 As String() = If(Emp.Contains("|"), Emp.Split("|"c), {ComboC05.SelectedValue & "", ComboC05.Text})
            Dim order As String = pri_LineOrderKey(PuC785, Trim(m("C01") & ""), codes(i), m("short1") & "") & ctime4(mydt3.Rows.Count + 1, "")
            PutCols(r, "G2D", "DL", "G2Image", Nothing, "C01", codes(i), "C01Name", Trim(m("C01") & ""), "C02", byQty, "Unit", Trim(m("Unit") & ""),
                    "C03", price, "C04", RoundS(price * byQty, intRound_金額), "C06", 100, "DefAmt", price, "C07", "", "C08", "", "C10", "",
                    "C05", If(PuC327 = "C", "", emp1(0)), "C05Name", If(PuC327 = "C", "", emp1(1)), "C11", If(byleType提貨, fw("提貨券"), ""), "C12", "",
                    "C13", order, "C14", 0, "C15", 0, "C16", 0, "A03", 0, "G2Flag", "", "C17", "", "C17List", "", "inv", m("inv"), "ord", m("ord"),
                    "pur", m("pur"), "free", Trim(m("free") & ""), "DisType", "", "DisCode", "", "DisDelID", "", "DedPoint", 0)
            If formx.Name <> "frmReturnSale" Then PutCols(r, "kindid", m("kindid"), "staffp", RoundS(CDBL_X(m("staffp")) / bydec匯率, PuC748))
            mydt3.Rows.InsertAt(r, 0)
            If PubItemImageShow AndAlso DataGridView2 IsNot Nothing AndAlso DataGridView2.Rows.Count > 0 Then
                Dim f As String = Apppath & "\Image\Item" & codes(i)
                DataGridView2.Rows(0).Cells(ItemColImage).Value = If(IO.File.Exists(f), Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(f))), My.Resources.NotImages)
            End If
            lcd1 = Trim(m("C01") & "") & " $" & FormatRound(price * byQty)
        Next
        clstable(mydt3, "C01")
        set_salegrid_first(mydt3, DataGridView2, "C13")
    End Sub
    ''' <summary>The sort key of a new line (C13 prefix) as PuC785 orders the lines: A by name, C by code, D by short code, else by input.</summary>
    Private Function pri_LineOrderKey(ByVal mode As String, ByVal name As String, ByVal code As String, ByVal short1 As String) As String
        Select Case mode
            Case "A" : Return name & "`|&@"
            Case "C" : Return code & "`|&@"
            Case "D" : Return AddZero(short1, 6).ToString.Trim & "`|&@"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' The combination items aRet (TBA011 with C51 set) added as lines like SaleItemAdd, each marked 組合品 in C17 so that the
    ''' save books its parts (TBA011GRIT).
    ''' </summary>
    Public Sub SaleItemAddGroupTest(ByRef aRet() As String, ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView2 As DataGridView,
                                    ByVal ItemColImage As Integer, ByVal byWareHouse As String, ByRef formx As Form, Optional ByRef lcd1 As String = "",
                                    Optional ByVal Emp As String = "", Optional ByVal o_byWareHouse As String = "", Optional ByVal bydec匯率 As Decimal = 1,
                                    Optional ByVal byPrice As Double = 0)
        If aRet Is Nothing Then Exit Sub
        SaleItemAdd(aRet, mydt3, ComboC05, DataGridView2, ItemColImage, byWareHouse, formx, False, False, lcd1, bydec匯率, Emp, o_byWareHouse, "", 1, byPrice)
        If Not mydt3.Columns.Contains("C17") Then Exit Sub
        For Each r As DataRow In mydt3.Rows
            If aRet.Contains(Trim(r("C01") & "")) AndAlso SqlP_Get(AdoConn1, "select A01 from TBA011 where A01=? and C51<>''", Trim(r("C01") & "")) <> "" Then
                r("C17") = "組合品"
            End If
        Next
    End Sub

    ' Sale-line helpers the sale and quotation forms call: ordering the lines, adding the lines an offer gives, adding a whole
    ' set, and the member's invoice carrier.
    ''' <summary>The lines of dt put in the order of column col (the key each line gets when added), the grid following.</summary>
    Public Sub set_salegrid_first(ByRef dt As DataTable, ByRef dg As DataGridView, ByVal col As String)
        If dt Is Nothing OrElse Not dt.Columns.Contains(col) OrElse dt.Rows.Count < 2 Then Return
        Dim copy As DataTable = dt.Clone
        For Each r As DataRow In dt.Select("", col)
            copy.ImportRow(r)
        Next
        dt.Rows.Clear()
        For Each r As DataRow In copy.Rows
            dt.ImportRow(r)
        Next
        If dg IsNot Nothing Then dg.Refresh()
    End Sub

    Private Sub PutCols(ByVal r As DataRow, ByVal ParamArray nv() As Object)
        For i As Integer = 0 To nv.Length - 2 Step 2
            If r.Table.Columns.Contains(nv(i)) Then r(nv(i)) = If(nv(i + 1), DBNull.Value)
        Next
    End Sub
    ''' <summary>True when code is a service (TBA015) rather than an item.</summary>
    Private Function IsService(ByVal code As String) As Boolean
        Return SqlP_Get(AdoConn1, "select A01 from TBA015 where A01=?", code.Trim) <> ""
    End Function

    ''' <summary>
    ''' The item lines of dtFree (lines an offer gives: gifts, add-ons, discounts; mydt3's columns) put first in mydt3, priced
    ''' at the rate bydec匯率, sold by the chosen salesperson; lcd1 shows the last one.
    ''' </summary>
    Public Sub SaleItemAddfree(ByRef dtFree As DataTable, ByRef mydt3 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView2 As DataGridView,
                               ByVal ItemColImage As Integer, ByVal byWareHouse As String, ByVal formName As String, ByRef lcd1 As String,
                               Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal Emp As String = "", Optional ByVal o_byWareHouse As String = "")
        For Each f As DataRow In dtFree.Rows
            If Trim(f("C01") & "") = "" OrElse IsService(f("C01") & "") Then Continue For
            Dim r As DataRow = mydt3.NewRow
            For Each c As DataColumn In dtFree.Columns
                If mydt3.Columns.Contains(c.ColumnName) Then r(c.ColumnName) = f(c)
            Next
            If bydec匯率 <> 1 Then PutCols(r, "C03", RoundS(CDBL_X(f("C03")) / bydec匯率, PuC748), "C04", RoundS(CDBL_X(f("C04")) / bydec匯率, PuC748))
            If Trim(r("C05") & "") = "" Then PutCols(r, "C05", If(Emp <> "", Emp, ComboC05.SelectedValue & ""))
            PutCols(r, "G2Image", Nothing)
            mydt3.Rows.InsertAt(r, 0)
            lcd1 = Trim(f("C01Name") & "")
        Next
    End Sub

    ''' <summary>The service lines of dtFree (mydt3's columns) put first in the service lines mydt2, which keep price, quantity, % and note elsewhere.</summary>
    Public Sub SaleCodeAdd2free(ByRef dtFree As DataTable, ByRef mydt2 As DataTable, ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView,
                                Optional ByVal Emp As String = "", Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal bystr顧客代號 As String = "")
        For Each f As DataRow In dtFree.Rows
            If Trim(f("C01") & "") = "" OrElse Not IsService(f("C01") & "") Then Continue For
            Dim r As DataRow = mydt2.NewRow
            PutCols(r, "C01", f("C01"), "C01Name", f("C01Name"), "C02", RoundS(CDBL_X(f("C03")) / bydec匯率, PuC748), "C22", CDBL_X(f("C02")),
                    "C03", RoundS(CDBL_X(f("C04")) / bydec匯率, PuC748), "C07", f("C06"), "C18", f("C11"), "DefAmt", f("DefAmt"),
                    "C05", If(Emp <> "", Emp, ComboC05.SelectedValue & ""), "C20", ctime4(mydt2.Rows.Count + 1, ""))
            If dtFree.Columns.Contains("DisType") Then PutCols(r, "DisType", f("DisType"))
            mydt2.Rows.InsertAt(r, 0)
        Next
    End Sub

    ''' <summary>Clocks in the employee whose card (TBA007.C33) or code was swiped (TBB039);
    ''' returns "code|name|date|time", or "" with er.</summary>
    Public Function fun_EmpCardin(ByRef DB As EZTSlogic.ClassDB, ByVal card As String, ByRef er As String) As String
        Try
            Dim dt As DataTable = SqlTableP(DB, "select A01,C02 from TBA007 where C33=? or A01=?", card, card)
            If dt.Rows.Count = 0 Then er = fw("查無此員工卡號") : Return ""
            Dim d As String = Format(Now, "yyyy/MM/dd"), t As String = Format(Now, "HH:mm")
            SqlExecP(DB, "insert into TBB039 (A01,A02,A03,A04,C01,C02,C03,C04) values (?,?,?,?,'','','','')", d, t, PuWarehouse, dt.Rows(0)("A01") & "")
            Return dt.Rows(0)("A01") & "|" & dt.Rows(0)("C02") & "|" & d & "|" & t
        Catch ex As Exception
            er = ex.Message : Return ""
        End Try
    End Function

    ''' <summary>The offers (fun_折扣活動) run again over the item lines mydt3 of the day, warehouse wh and customer cust: the lines they
    ''' give go first in mydt3 (items) and mydt2 (services), so both grids stay in step; when they can't run, the reason is shown.</summary>
    Public Sub pub_折扣活動_加入(ByRef mydt3 As DataTable, ByRef mydt2 As DataTable, ByVal day As String, ByVal wh As Object, ByVal cust As String,
                             ByVal ComboC05 As ComboBox, ByVal DataGridView2 As DataGridView, ByVal DataGridView1 As DataGridView,
                             ByVal ItemColImage As Integer, ByVal byWareHouse As String, ByVal formName As String)
        Dim dtfree3 As DataTable = mydt3.Copy
        dtfree3.Clear()
        Dim dt_msg3 As String = ""
        If fun_折扣活動(AdoConn1, mydt3, dtfree3, day, wh, cust, dt_msg3) = False Then
            MsgBox_fw(dt_msg3)
        ElseIf dtfree3.Rows.Count > 0 Then
            SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, byWareHouse, formName, "", 1, "", wh)
            SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
        End If
    End Sub

    ''' <summary>
    ''' Adds the sets picked (TBA011PrTyX; members TBA011PrX: A02 code, A03 D service / B item, C04 quantity, C01 price when C03 is B)
    ''' times nQty: services through SaleCodeAdd2, items as lines of mydt3 at the stock site byWareHouse's price.
    ''' </summary>
    Public Sub SaleICAdd(ByRef aRet() As String, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView,
                         ByRef ComboC05 As ComboBox, ByVal ItemColImage As Integer, ByVal byWareHouse As String, ByRef lcd1 As String,
                         Optional ByVal bydec匯率 As Decimal = 1, Optional ByVal nQty As Double = 1)
        If aRet Is Nothing Then Return
        For Each setId As String In aRet.Where(Function(x) Trim(x & "") <> "")
            Dim svc As New List(Of String)
            For Each m As DataRow In SqlP_Table(AdoConn1, "select a.A02,a.A03,a.C01,a.C03,a.C04,b.C01 as Name,b.C09 from TBA011PrX a left join TBA011 b on a.A02=b.A01 where a.A01=?", setId.Trim).Rows
                Dim q As Double = Math.Max(1, CDBL_X(m("C04"))) * nQty
                If Trim(m("A03") & "") = "D" Then
                    svc.AddRange(Enumerable.Repeat(Trim(m("A02") & ""), CInt(q)))
                    Continue For
                End If
                Dim price As Double = RoundS(If(Trim(m("C03") & "") = "B", CDBL_X(m("C01")), CDBL_X(m("C09"))) / bydec匯率, PuC748)
                Dim r As DataRow = mydt3.NewRow
                PutCols(r, "G2D", "DL", "C01", Trim(m("A02") & ""), "C01Name", Trim(m("Name") & ""), "C02", q, "C03", price, "C06", "100", "DefAmt", price,
                        "C04", RoundS(price * q, intRound_金額), "C05", ComboC05.SelectedValue & "", "C13", ctime4(mydt3.Rows.Count + 1, ""))
                mydt3.Rows.InsertAt(r, 0)
                lcd1 = Trim(m("Name") & "")
            Next
            If svc.Count > 0 Then SaleCodeAdd2(svc.ToArray, Nothing, mydt2, ComboC05, DataGridView1, lcd1, bydec匯率)
        Next
    End Sub

    ''' <summary>
    ''' The carrier issue of sale by銷售單號: ref倉庫 its warehouse (TBB009.C43, under which the callers check and issue the invoice),
    ''' ref卡號 its member (TBB009.C04 in TBA037) and ref載具 the member's carrier (TBA037.C59), which the 手機載具 dialog shows
    ''' first; False without a member.
    ''' </summary>
    Public Function pub_get_銷售手機載具號碼(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref倉庫 As String, ByRef ref卡號 As String,
                                      ByRef ref載具 As String, ByRef referrMessage As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select a.C43,b.A01,b.C59 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", by銷售單號.Trim)
        If dt.Rows.Count = 0 Then
            referrMessage = fw("銷售單號:") & by銷售單號 & vbCrLf2 & fw("無會員資料，無法取得手機載具。")
            Return False
        End If
        ref倉庫 = Trim(dt.Rows(0)("C43") & "") : ref卡號 = Trim(dt.Rows(0)("A01") & "") : ref載具 = Trim(dt.Rows(0)("C59") & "")
        Return True
    End Function

    ''' <summary>The warehouse of sale by銷售單號 (TBB009.C43) and its member's carrier number (TBA037.C59); False without a member.</summary>
    Public Function pub_ck_銷售會員載具(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref倉庫 As String, ByRef ref載具 As String, ByRef referrMessage As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select a.C43,b.C59 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", by銷售單號.Trim)
        If dt.Rows.Count = 0 Then
            referrMessage = "銷售單號:" & by銷售單號 & vbCrLf2 & "無會員資料，無法使用會員載具開立。"
            Return False
        End If
        ref倉庫 = Trim(dt.Rows(0)("C43") & "") : ref載具 = Trim(dt.Rows(0)("C59") & "")
        Return True
    End Function
End Module
