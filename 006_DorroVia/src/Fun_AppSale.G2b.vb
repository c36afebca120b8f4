' Sale-line helpers the sale and quotation forms call: ordering the lines, adding the lines an offer gives, adding a whole
' set, and the member's invoice carrier (helper G2b).
Partial Module Fun_AppSale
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

    ''' <summary>The invoice carrier (TBA037.C59), member code and mobile phone (C08) of sale by銷售單號's member; False without a member.</summary>
    Public Function pub_get_銷售手機載具號碼(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref載具 As String, ByRef ref卡號 As String,
                                      ByRef ref手機 As String, ByRef referrMessage As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select b.A01,b.C08,b.C59 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", by銷售單號.Trim)
        If dt.Rows.Count = 0 Then
            referrMessage = fw("銷售單號:") & by銷售單號 & vbCrLf2 & fw("無會員資料，無法取得手機載具。")
            Return False
        End If
        ref載具 = Trim(dt.Rows(0)("C59") & "") : ref卡號 = Trim(dt.Rows(0)("A01") & "") : ref手機 = Trim(dt.Rows(0)("C08") & "")
        Return True
    End Function
End Module
