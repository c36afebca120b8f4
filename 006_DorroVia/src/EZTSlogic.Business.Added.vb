Imports DorroVia
Imports DorroVia.Fun_App
Namespace Global.EZTSlogic
    ''' <summary>Order work shared by the screens: the unshipped-order board, stock allotment to order lines, the deposit's tax, restock transfers.</summary>
    Public Class Business
        ''' <summary>
        ''' Unshipped orders (TBB009L, C45 not 3) per site C63 into dt (C63, 據點, 訂單未出, 缺貨商品數, 可出貨, 缺貨, 已列印, 訂單狀況, 預計超過):
        ''' ordered between d1 and d2, or when d1 is blank due (C70) between e1 and e2; short lines are those above the site's stock.
        ''' The counts: orders shown, short, due between e1 and e2, overdue before e1 among those shown, and overdue of all.
        ''' </summary>
        Public Function fun_Main_OrderFlag(ByRef DB As ClassDB, ByVal way As String, ByVal d1 As String, ByVal d2 As String, ByVal e1 As String, ByVal e2 As String, ByVal whIn As String,
                                           ByRef dt As DataTable, ByRef nShow As Integer, ByRef nShort As Integer, ByRef nDue As Integer, ByRef nOver As Integer, ByRef nOverAll As Integer,
                                           ByVal C153 As String, ByRef errMessage As String) As Boolean
            Try
                Dim w As String = " where a.C45<>'3'" & If(whIn.Trim = "", "", " and a.C63 in (" & whIn & ")")
                Dim ps As New List(Of Object)
                nOverAll = CInt(CDBL_X(SqlP_Get(DB, "select count(*) from TBB009L a" & w & " and a.C70<>'' and a.C70<?", e1)))
                If d1.Trim <> "" Then
                    w &= " and a.C01 between ? and ?" : ps.AddRange({d1, d2})
                Else
                    w &= " and a.C70 between ? and ?" : ps.AddRange({e1, e2})
                End If
                Dim od As DataTable = SqlP_Table(DB, "select a.A01,a.C63," & MLogin.Ft_IIF_Isnull("b.C01", "''") & " as 據點,a.C44,a.C70 from TBB009L a left join TBA106 b on a.C63=b.A01" & w, ps.ToArray)
                Dim ln As DataTable = SqlP_Table(DB, "select a.A01,c.C01,c.C02," & MLogin.Ft_IIF_Isnull("d.C01", "0") & " as Stock from (TBB009L a inner join TBB011L c on a.A01=c.A01)" &
                                                 " left join TBB005 d on c.C01=d.A01 and a.C63=d.A03" & w, ps.ToArray)
                dt = New DataTable
                For Each c As String In {"C63", "據點", "訂單未出", "缺貨商品數", "可出貨", "缺貨", "已列印", "訂單狀況", "預計超過"}
                    dt.Columns.Add(c, If(c = "C63" OrElse c = "據點" OrElse c = "訂單狀況", GetType(String), GetType(Integer)))
                Next
                dt.PrimaryKey = {dt.Columns("C63")}
                nShow = od.Rows.Count : nShort = 0 : nDue = 0 : nOver = 0
                For Each o As DataRow In od.Rows
                    Dim wh As String = Trim(o("C63") & "")
                    Dim r As DataRow = dt.Rows.Find(wh)
                    If r Is Nothing Then
                        r = dt.Rows.Add(wh, Trim(o("據點") & ""), 0, 0, 0, 0, 0, "", 0)
                    End If
                    Dim shortLines As Integer = ln.Select("A01='" & Replace(o("A01") & "", "'", "''") & "' and C02>Stock").Length
                    Dim c70 As String = Trim(o("C70") & "")
                    r("訂單未出") += 1
                    r("缺貨商品數") += shortLines
                    If shortLines > 0 Then r("缺貨") += 1 : nShort += 1 Else r("可出貨") += 1
                    If CDBL_X(o("C44")) > 0 Then r("已列印") += 1
                    If c70 <> "" AndAlso c70 >= e1 AndAlso c70 <= e2 Then nDue += 1
                    If c70 <> "" AndAlso c70 < e1 Then r("預計超過") += 1 : nOver += 1
                    r("訂單狀況") = Fun_frmAuto.fw("缺貨 ") & r("缺貨") & " / " & r("訂單未出")
                Next
                Return True
            Catch ex As Exception
                errMessage = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>The tax held in order by訂單單號's deposit (C46 at rate PuC20) kept in C93.</summary>
        Public Function fun_up_訂金稅額(ByRef DB As ClassDB, ByVal by訂單單號 As String, ByRef msg As String) As Boolean
            Try
                Dim net As String = "", tax As String = "", total As String = ""
                Fun_App7.fun_get稅額計算(net, tax, total, SqlP_Get(DB, "select C46 from TBB009L where A01=?", by訂單單號), 0, 0, False)
                SqlP_Exec(DB, "update TBB009L set C93=? where A01=?", CDBL_X(tax), by訂單單號)
                Return True
            Catch ex As Exception
                msg = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Restock by進貨單號 (TBB014) booked at byOutWarehouse is moved to this site (PuWarehouse) by a transfer of its lines
        ''' (TBB015 C01 item, C04 quantity), kept in TBB014.C07; nothing when the two are one.
        ''' </summary>
        Public Function fun_RestockToAllocation(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByVal byOutWarehouse As String, ByRef byAllocationID As String,
                                                ByVal C153 As String, ByVal byUser As String, ByRef errMessage As String) As Boolean
            byAllocationID = ""
            If byOutWarehouse.Trim = Fun_Days.PuWarehouse.Trim Then Return True
            If Not Fun_App5.fun_轉調撥單(DB, Fun_Days.PuTBB107進貨, by進貨單號, SqlP_Get(DB, "select C01 from TBB014 where A01=?", by進貨單號), byOutWarehouse,
                                      Fun_Days.PuWarehouse, "select C01,C04 from TBB015 where A01=? order by A03", "", byUser, byAllocationID, errMessage) Then Return False
            SqlP_Exec(DB, "update TBB014 set C07=? where A01=?", byAllocationID, by進貨單號)
            Return True
        End Function

        ''' <summary>Stock per item (A01, C01) of the order lines' shipping site, as the lines read it (Qty).</summary>
        Public Sub pubCustOrderIn_getTBB005(ByRef DB As ClassDB, ByRef mydt2 As DataTable, ByRef myTBB005 As DataTable, ByRef msg As String)
            myTBB005 = New DataTable
            myTBB005.Columns.Add("A01", GetType(String)) : myTBB005.Columns.Add("C01", GetType(Double))
            myTBB005.PrimaryKey = {myTBB005.Columns("A01")}
            For Each r As DataRow In mydt2.Rows
                If myTBB005.Rows.Find(r("C01") & "") Is Nothing Then myTBB005.Rows.Add(r("C01") & "", CDBL_X(r("Qty")))
            Next
        End Sub

        ''' <summary>
        ''' Shares the stock of myTBB005 among the lines (mydt2) of the orders in the order of mydt: intYes gets what a line
        ''' receives, intState 2 (partly served), 3 (short, purchase under way) or 4 (short); an order takes its lines' highest state.
        ''' </summary>
        Public Sub pubItemAllotP3(ByRef mydt2 As DataTable, ByRef mydt As DataTable, ByRef myTBB005 As DataTable, ByVal C153 As String)
            Dim left As New Dictionary(Of String, Double)
            For Each s As DataRow In myTBB005.Rows
                left(s("A01") & "") = CDBL_X(s("C01"))
            Next
            For Each o As DataRow In mydt.Rows
                Dim st As Integer = 1
                For Each r As DataRow In mydt2.Select("A01='" & Replace(o("A01") & "", "'", "''") & "'")
                    Dim item As String = r("C01") & "", need As Double = CDBL_X(r("C02"))
                    Dim have As Double = If(left.ContainsKey(item), Math.Max(left(item), 0), 0)
                    r("intYes") = Math.Min(need, have)
                    left(item) = have - need
                    r("intState") = If(have >= need, 1, If(CDBL_X(r("intNo")) >= 0, 2, If(CDBL_X(r("PurQty")) >= need, 3, 4)))
                    st = Math.Max(st, CInt(r("intState")))
                Next
                If mydt.Columns.Contains("intState") Then o("intState") = st
            Next
        End Sub

        ''' <summary>Shipped orders: their lines are wholly served (intYes = C02, state 1).</summary>
        Public Sub pubItemAllotP4(ByRef mydt2 As DataTable, ByRef mydt As DataTable, ByRef myTBB005 As DataTable, ByVal C153 As String)
            For Each r As DataRow In mydt2.Rows
                r("intYes") = r("C02") : r("intState") = 1
            Next
            If mydt.Columns.Contains("intState") Then
                For Each o As DataRow In mydt.Rows
                    o("intState") = 1
                Next
            End If
        End Sub
    End Class
End Namespace
