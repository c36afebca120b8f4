' Adding stock items and combination items to the item lines of the sale, return and quotation screens (helper F1b).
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
        If aRet Is Nothing OrElse PuC778 = "B" Then Exit Sub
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
End Module
