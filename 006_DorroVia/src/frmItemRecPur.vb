''' <summary>
''' 採購單轉進貨: the open lines (ordered less received, TBB023 C03-C06) of the purchase orders (TBB022/TBB023, kind A, not
''' closed) of the receipt's warehouse: of the order asked for, else of the receipt's supplier, else of all suppliers. The
''' lines picked are added to the receipt with what is still to come.
''' </summary>
Public Class frmItemRecPur
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds the lines picked to dt (C03 ordered, C04 still to come, C05 price, C08/C09 the order line); s1/s2 get the supplier
    ''' and its name, cNo/cDay the order and its date, of the first line picked.
    ''' </summary>
    Public Function gHelp1(ByRef dt As DataTable, ByVal cC02 As String, ByVal cName As String, ByVal cWh As String, ByRef s1 As String, ByRef s2 As String, ByRef cNo As String, ByRef cDay As String) As Boolean
        lReturn = False
        Dim dtL As DataTable = OpenPurLines("h.C09=? and (h.A01=? or (?='' and (?='' or h.C02=?)))", cWh, cNo.Trim, cNo.Trim, cC02.Trim, cC02.Trim)
        If dtL.Rows.Count = 0 Then MsgBox_fw("查無未進貨的採購單明細", MsgBoxStyle.OkOnly, "") : Return False
        ShowRows(dtL)
        ShowDialog()
        If lReturn Then pri_Take(dt, s1, s2, cNo, cDay)
        Return lReturn
    End Function

    ''' <summary>The open lines (ordered C03 less received C06) of the purchase orders (kind A, not closed, h) that meet cond with values v.</summary>
    Friend Shared Function OpenPurLines(ByVal cond As String, ByVal ParamArray v() As Object) As DataTable
        Dim dtL As DataTable = SqlTableP(AdoConn1, "select a.A01 as 採購單號,h.C01 as 採購日期,h.C02 as 廠商," & Ft_IIF_Isnull("s.C02", "''") & " as 廠商名稱,a.A03 as 序," &
            "a.C01 as 商品代碼,b.C01 as 商品名稱," & Ft_IIF_Isnull("k.C01", "''") & " as 單位,a.C03 as 採購數量,a.C03-" & Ft_IIF_Isnull("a.C06", "0") & " as 未進數量,a.C04 as 單價" &
            " from (((TBB023 a inner join TBB022 h on a.A01=h.A01 and a.A02=h.A02) left join TBA011 b on a.C01=b.A01) left join TBA105 k on b.C07=k.A01)" &
            " left join TBA006 s on h.C02=s.A01 where h.A02='A' and " & Ft_IIF_Isnull("h.C06", "''") & "<>'Y' and " & cond & " order by a.A01,a.A03", v)
        For Each r As DataRow In dtL.Select("未進數量<=0")
            dtL.Rows.Remove(r)
        Next
        Return dtL
    End Function

    ''' <summary>The lines picked as receipt lines of dt (only the columns it has), and the supplier and order of the first.</summary>
    Private Sub pri_Take(ByVal dt As DataTable, ByRef s1 As String, ByRef s2 As String, ByRef cNo As String, ByRef cDay As String)
        Dim p As DataRow() = Picked()
        For Each r As DataRow In p
            Dim n As DataRow = dt.NewRow
            For Each c As DataColumn In dt.Columns
                If c.DataType Is GetType(String) Then n(c) = ""
            Next
            Dim v = Sub(c As String, x As Object) If dt.Columns.Contains(c) Then n(c) = x
            Dim q As Double = CDBL_X(r("未進數量")), price As Double = CDBL_X(r("單價"))
            v("G1D", "DL") : v("C01", Trim(r("商品代碼") & "")) : v("C01Name", r("商品名稱") & "") : v("Unit", r("單位") & "")
            v("C03", CDBL_X(r("採購數量"))) : v("C04", q) : v("C05", price) : v("C06", 0) : v("C07", q * price)
            v("C08", Trim(r("採購單號") & "")) : v("C09", Trim(r("序") & ""))
            dt.Rows.Add(n)
        Next
        s1 = Trim(p(0)("廠商") & "") : s2 = Trim(p(0)("廠商名稱") & "")
        cNo = Trim(p(0)("採購單號") & "") : cDay = Trim(p(0)("採購日期") & "")
    End Sub
End Class
