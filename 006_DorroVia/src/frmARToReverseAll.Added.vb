Partial Public Class frmARToReverseAll


    ''' <summary>應收款項: the sales (TBB009) not fully received (C37 total, C38 received), of the trade date range when 交易日期 is ticked.</summary>
    Private Sub ShowGrid()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C43", ComboC43, If(ckDate.Checked, "a.C01", ""), TxtC01L.Text, TxtC01R.Text, txtKW.Text, "a.A01", "c.C02", v)
        pub_整批收付_Bind(mydt, DGV1, "select '' as SV,a.A01,a.C01,a.C37,a.C38," & Ft_IIF_Isnull("c.C02", "''") & " as C04N,a.C37-a.C38 as Amt,a.C37-a.C38 as InAmt,a.C04," &
                 "a.C46 as ARWay," & Ft_IIF_Isnull("p.C01", "''") & " as ARWayN,a.C43 as Wh,'' as orderC01 from (TBB009 a left join TBA037 c on a.C04=c.A01)" &
                 " left join TBB009AC p on a.C46=p.A01 where a.C37-a.C38>0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>進貨退回: the purchase returns (TBB016: C11 amount, C12 taken) whose refund the supplier still owes.</summary>
    Private Sub ShowGrid4()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C13", ComboC13, "a.C01", TxtC01L2.Text, TxtC01R2.Text, txtKW2.Text, "a.A01", "b.C02", v)
        pub_整批收付_Bind(mydt4, DGV4, "select '' as SV,a.A01,a.C01,a.C11-a.C12 as Amt," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02" &
                 " from TBB016 a left join TBA006 b on a.C02=b.A01 where a.C11-a.C12>0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>訂金應收: the orders (TBB009L) whose deposit (C46) is not all received (C92).</summary>
    Private Sub ShowGrid6()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C43", ComboC63, "a.C01", TxtC01L3.Text, TxtC01R3.Text, txtKW3.Text, "a.A01", "c.C02", v)
        pub_整批收付_Bind(mydt6, DGV6, "select '' as SV,a.A01,a.C01,a.C46-a.C92 as Amt," & Ft_IIF_Isnull("c.C02", "''") & " as C04N,'' as ARWay,'' as ARWayN,a.C04," &
                 "a.C46-a.C92 as DefAmt from TBB009L a left join TBA037 c on a.C04=c.A01 where a.C46-a.C92>0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>其他收入: the other-income slips (TBB171, C08 amount) less what batch receipts (TBB101 kind D) already took.</summary>
    Private Sub ShowGrid7()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C04", ComboC04, "a.C01", TxtC01L4.Text, TxtC01R4.Text, txtKW4.Text, "a.A01", "c.C02", v)
        Dim got As String = "(select " & Ft_IIF_Isnull("sum(r.C03)", "0") & " from TBB101 r where r.C01=a.A01 and r.C04='" & AdoConn1.puAllPay_InCode_其他收入 & "')"
        pub_整批收付_Bind(mydt7, DGV7, "select '' as SV,a.A01,a.C01,a.C08-" & got & " as Amt," & Ft_IIF_Isnull("c.C02", "''") & " as C02N,a.C02,a.C08-" & got & " as DefAmt" &
                 " from TBB171 a left join TBA037 c on a.C02=c.A01 where a.C08-" & got & ">0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub

    ''' <summary>支出費用 (fees taken off the receipt): account A02, its name, amount C01, note C02.</summary>
    Private Sub ShowGrid2()
        pub_整批收付_Blank(mydt2, DataGridView2, False, "G2D", "A02", "A02N", "C01", "C02")
    End Sub
    ''' <summary>收入費用 (fees added to the receipt), as ShowGrid2.</summary>
    Private Sub ShowGrid8()
        pub_整批收付_Blank(mydt8, DataGridView8, False, "G2D", "A02", "A02N", "C01", "C02")
    End Sub
    ''' <summary>銷售退回折抵: the sales returns taken off the receipt (sub_auto_return fills it).</summary>
    Private Sub ShowGrid3()
        pub_整批收付_Blank(mydt3, DataGridView3, False, "G3D", "A01", "C01", "C37", "C04N", "C04", "G3L")
    End Sub
    ''' <summary>收款支票: the cheques received (number A02, received C03, due C04, amount C08); Button4 adds them.</summary>
    Private Sub ShowGrid5()
        pub_整批收付_Blank(mydt5, DataGridView5, False, "G5D", "A02", "C03", "C04", "C08")
        mydt5.Clear()
    End Sub
    ''' <summary>預收貨款折抵: the advance receipts (TBB187) taken off the receipt; Sale_預收貨款 adds them.</summary>
    Private Sub ShowGrid9()
        pub_整批收付_Blank(mydt9, DataGridView9, False, "G9D", "A01", "C01", "C09", "C02N", "C02", "defC09")
    End Sub

    ''' <summary>The advance receipts aRet (frmARAdRec's rows, the TBB187 number first; C02 customer, C06 received, C09 used) with what is left of them, offered in full.</summary>
    Private Sub Sale_預收貨款(ByRef aRet() As String)
        If aRet Is Nothing Then Exit Sub
        For Each no As String In aRet.Select(Function(x) Split(x & "", "|~|")(0)).Where(Function(x) Trim(x) <> "")
            If mydt9.Select("A01='" & no.Trim.Replace("'", "''") & "'").Length > 0 Then Continue For
            For Each a As DataRow In SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C06-a.C09 as Rest," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02 from TBB187 a left join TBA037 b on a.C02=b.A01 where a.A01=? and a.C06-a.C09>0", no.Trim).Rows
                Dim r As DataRow = If(mydt9.Rows.Count = 1 AndAlso Trim(mydt9.Rows(0)("A01") & "") = "", mydt9.Rows(0), mydt9.NewRow)
                r("G9D") = "DL" : r("A01") = a("A01") & "" : r("C01") = a("C01") & "" : r("C09") = CDBL_X(a("Rest"))
                r("C02N") = a("C02N") & "" : r("C02") = a("C02") & "" : r("defC09") = CDBL_X(a("Rest"))
                If r.RowState = DataRowState.Detached Then mydt9.Rows.Add(r)
            Next
        Next
        SamMoney(False, 0)
    End Sub

    ''' <summary>The fee accounts aRet (TBA012, or with PuC710 "B" the ledger accounts TBA140) added to 收入費用 (mydt8) once each.</summary>
    Private Sub pri_AddFeeG8(ByVal aRet() As String, ByVal tb As String)
        If aRet Is Nothing Then Exit Sub
        For Each no As String In aRet.Where(Function(x) Trim(x & "") <> "")
            If mydt8.Select("A02='" & no.Trim.Replace("'", "''") & "'").Length > 0 Then Continue For
            Dim name As String = SqlP_Get(AdoConn1, "select C01 from " & tb & " where A01=?", no.Trim)
            Dim r As DataRow = mydt8.NewRow
            r("G2D") = "DL" : r("A02") = no.Trim : r("A02N") = name : r("C01") = 0 : r("C02") = ""
            mydt8.Rows.InsertAt(r, If(DataGridView8.CurrentRow Is Nothing, 0, DataGridView8.CurrentRow.Index))
        Next
        For Each r As DataRow In mydt8.Select("A02=''")
            If mydt8.Rows.Count > 1 Then mydt8.Rows.Remove(r)
        Next
    End Sub
    Private Sub SaleCodeAdd_整批收款用G8(ByRef aRet() As String)
        pri_AddFeeG8(aRet, "TBA012")
    End Sub
    Private Sub SaleCodeAdd_整批收款用_會計G8(ByRef aRet() As String)
        pri_AddFeeG8(aRet, "TBA140")
    End Sub
End Class
