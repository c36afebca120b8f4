' Members of Fun_Appdef that its pieces, frmMain and the customer screen call and the first commit does not hold: costs of
' receipts and assemblies, batch issue lines, the site lock, the card expiry, and the order and carrier PDFs (helper G2b).
Partial Module Fun_Appdef
    ''' <summary>
    ''' Average cost (TBA011.C34) after receipt no of table tb (kind "1": lines TBB015, C01 item, C04 quantity, C07 amount):
    ''' the stock before it at the old cost plus the receipt at its own. A receipt taken back (mode R or D, or bolDel) leaves it;
    ''' sales (5, TBB011) and returns (6, TBB011R) give their lines without a cost (C27) the average cost.
    ''' </summary>
    Public Sub CostAvg1(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal no As String, ByVal kind As String, ByVal mode As String, ByVal bolDel As Boolean)
        Select Case kind
            Case "1"
                If bolDel OrElse mode = "R" OrElse mode = "D" Then Return
                For Each r As DataRow In SqlP_Table(DB, "select C01,sum(C04) as Q,sum(C07) as M from TBB015 where A01=? group by C01", no).Rows
                    Dim q As Double = CDBL_X(r("Q")), item As String = Trim(r("C01") & "")
                    If q <= 0 Then Continue For
                    Dim stock As Double = CDBL_X(SqlP_Get(DB, "select sum(C01) from TBB005 where A01=?", item))
                    Dim old As Double = CDBL_X(SqlP_Get(DB, "select C34 from TBA011 where A01=?", item))
                    Dim avg As Double = If(stock > q, ((stock - q) * old + CDBL_X(r("M"))) / stock, CDBL_X(r("M")) / q)
                    SqlP_Exec(DB, "update TBA011 set C34=? where A01=?", Math.Round(avg, 4), item)
                Next
            Case "5", "6"
                Exec_SqlMSAC(DB, Ft_Update_Join(If(kind = "5", "TBB011", "TBB011R"), "TBA011", "a.C27=b.C34", "a.C01=b.A01",
                                                "a.A01=" & SqlInsert(no) & " and " & Ft_IIF_Isnull("a.C27", "0") & "=0"))
        End Select
    End Sub

    ''' <summary>The manufacturing cost of assembly receipt no spread over its lines (TBB015.C12) by their amounts (C07), the last line taking the rounding.</summary>
    Private Function pri_Bom_gb1Average(ByRef DB As EZTSlogic.ClassDB, ByVal fee As Double, ByVal no As String, ByRef errmsg As String) As Boolean
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select A03,C07 from TBB015 where A01=? order by A03", no)
            Dim total As Double = dt.AsEnumerable.Sum(Function(r) CDBL_X(r("C07"))), given As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim part As Double = If(i = dt.Rows.Count - 1, fee - given, If(total = 0, 0, RoundS(fee * CDBL_X(dt.Rows(i)("C07")) / total, 2)))
                given += part
                SqlP_Exec(DB, "update TBB015 set C12=? where A01=? and A03=?", part, no, dt.Rows(i)("A03"))
            Next
            Return True
        Catch ex As Exception
            errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Issue no's lines (TBB019, and TBB019GS at site wh) for qty of item, taken from the batches of dt (A04 batch, A05 expiry,
    ''' A06, A07, C01 stock) earliest first; what they lack goes on a line without batch. iq counts the lines.
    ''' </summary>
    Private Function pri_BOM組裝_領料單_批號_有效日(ByVal dt As DataTable, ByVal no As String, ByVal wh As String, ByVal item As String, ByRef iq As Integer,
                                              ByVal qty As Double, ByRef SbSql As Text.StringBuilder, ByRef errmsg As String) As Boolean
        Try
            Dim left As Double = qty
            For Each r As DataRow In dt.Select("", "A05,A04").Concat(New DataRow() {Nothing})
                Dim take As Double = If(r Is Nothing, left, Math.Min(left, CDBL_X(r("C01"))))
                If take <= 0 Then Continue For
                iq += 1 : left -= take
                SqlP_Exec(AdoConn1, "insert into TBB019 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08) values (?,'A',?,'',?,'',?,0,0,'','')", no, iq, item, take)
                SqlP_Exec(AdoConn1, "insert into TBB019GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,'A',?,?,?,?,?,?,?,0,'','','','')",
                          no, iq, item, wh, If(r Is Nothing, "", r("A04") & ""), If(r Is Nothing, "", r("A05") & ""), If(r Is Nothing, "", r("A06") & ""), take)
            Next
            Return True
        Catch ex As Exception
            errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The quantity each receipt line counts against its purchase order (C08): what it receives (C04).</summary>
    Private Sub fun_up_進貨明細_purQty(ByRef dt As DataTable, ByVal supplier As String, ByVal day As String)
        For Each r As DataRow In dt.Rows
            If Trim(r("C08") & "") <> "" Then r("C03") = CDBL_X(r("C04"))
        Next
    End Sub

    ''' <summary>False (with msg) when the user is held to his sites (PuWarehouseInLock) and document no of tb belongs to another.</summary>
    Public Function fun_chack_LockWh(ByVal tb As String, ByVal no As Object, ByRef msg As String) As Boolean
        If Not PuWarehouseInLock Then Return True
        Dim wh As String = SqlP_Get(AdoConn1, "select " & If(tb = "TBB009L", "C63", If(tb = "TBB014", "C18", "C43")) & " from " & tb & " where A01=?", Trim(no & ""))
        If wh = "" OrElse PuWarehouseInValue.Contains("'" & wh & "'") Then Return True
        msg = fw("無此據點權限，無法開啟。據點:") & wh
        Return False
    End Function

    ''' <summary>Notes in the log (TBC001) that this machine starts its invoice work, with its id.</summary>
    Public Sub pub_inv_ID()
        funLog("INV", get_sysid(), 0, 0, "INV|" & Environment.MachineName, PuWarehouse)
    End Sub

    ''' <summary>Member (C36) and VIP (C37) cards whose validity (C38, C39) has passed are taken off the customers.</summary>
    Public Sub fun_卡到期自動清除(ByRef DB As EZTSlogic.ClassDB)
        Try
            SqlP_Exec(DB, "update TBA037 set C36='',C38='' where C38<>'' and C38<?", Cdays())
            SqlP_Exec(DB, "update TBA037 set C37='',C39='' where C39<>'' and C39<?", Cdays())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The order's packing slip as a PDF file (path), the same slip the Shopee orders print.</summary>
    Private Function prigetPDF_訂單出貨單(ByVal frmName As String, ByVal no As String, ByRef path As String, ByRef msg As String,
                                      ByVal bolList As Boolean, ByVal bolTemp As Boolean, ByVal bolPrnAdd As Boolean, ByVal strSeat As String) As Boolean
        Return prigetPDF_訂單出貨單_蝦皮API(frmName, no, path, msg)
    End Function
    ''' <summary>Shopee label of the first API: the same label as the second (store shopId, carrier platform, order, shipping number cod, store text shopType).</summary>
    Private Function prigetPDF_蝦皮貨運(ByVal v1 As Long, ByVal shopId As Long, ByVal key As String, ByVal platform As String, ByVal orderNo As String, ByVal cod As String,
                                    ByVal shopType As String, ByRef path As String, ByRef msg As String) As Boolean
        Dim id As String = "", n1 As Integer, n2 As Integer
        Return prigetPDF_蝦皮貨運_V2(shopId, platform, orderNo, cod, shopType, path, msg, id, n1, n2, "", "")
    End Function
    ''' <summary>Carriers whose label no part of the program makes (Kerry, and stores other than 7-11, FamilyMart, Hi-Life).</summary>
    Private Function NoCarrier(ByVal name As String, ByRef path As String, ByRef msg As String) As Boolean
        path = "" : msg = fw(name) & fw(" 托運單服務未設定，無法取得托運單。")
        Return False
    End Function
    ''' <summary>
    ''' The store label (7-11, FamilyMart, Hi-Life) of shipping number sno as a PDF in TEMP (path), made by the
    ''' platform's label part: SyvoVio for Yahoo's orders (bolYahoo), JalraVik for the others.
    ''' </summary>
    Private Function prigetPDF_超商貨運(ByVal store As String, ByVal sno As String, ByVal bolYahoo As Boolean, ByRef path As String, ByRef msg As String) As Boolean
        path = Apppath & "\TEMP\" & getDayyyyyMMddHHmmssfff() & ".pdf" : msg = ""
        If Trim(sno) = "" Then path = "" : msg = fw("貨運單號空白!!無法處理") : Return False
        Try
            Select Case store
                Case "(7-11)"
                    IO.File.WriteAllBytes(path, If(bolYahoo, SyvoVio.Core.產生711出貨單PDF(Trim(sno)), JalraVik.Core.產生711出貨單PDF(Trim(sno))))
                Case "(FamilyMart)"
                    IO.File.WriteAllBytes(path, If(bolYahoo, SyvoVio.Core.產生全家出貨單PDF(Trim(sno)), JalraVik.Core.產生全家出貨單PDF(Trim(sno))))
                Case "(Hi-Life)"
                    If bolYahoo Then SyvoVio.Core.產生萊爾富出貨單PDF(Trim(sno), path) Else JalraVik.Core.產生萊爾富出貨單PDF(Trim(sno), path)
                Case Else
                    Return NoCarrier(store, path, msg)
            End Select
            Return True
        Catch ex As Exception
            path = "" : msg = ex.Message
            Return False
        End Try
    End Function
    Private Function prigetPDF_大榮貨運(ByVal no As String, ByVal sno As String, ByRef path As String, ByRef msg As String) As Boolean
        Return NoCarrier("大榮貨運", path, msg)
    End Function
    Private Function prigetPDF_711貨運(ByVal no As String, ByVal sno As String, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(no, sno, False, path, msg)
    End Function
    Private Function prigetPDF_雅虎拍賣(ByVal store As String, ByVal storeId As String, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(store, storeId, True, path, msg)
    End Function
    Private Function prigetPDF_露天貨運(ByVal a As String, ByVal b As String, ByVal c As String, ByVal i As Integer, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(a, b, False, path, msg)
    End Function
    ''' <summary>The Shopee columns the printing reads (store, order, state, package) added to the orders when missing.</summary>
    Private Sub fun_shopee_列印處理(ByRef dt As DataTable, ByRef msg As String)
        For Each c As String In {"shopee_store_id", "shopee_order_id", "shopee_order_state", "shopee_package_number"}
            If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, GetType(String)).DefaultValue = ""
        Next
    End Sub
End Module
