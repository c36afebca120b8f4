Partial Public Class frmAPToReverseAll

    ''' <summary>What batch payments (TBB101AP, C01 document, C03 amount) already paid on document a.A01, as SQL.</summary>
    Private Function pri_Paid(Optional ByVal kind As String = "") As String
        Return "(select " & Ft_IIF_Isnull("sum(p.C03)", "0") & " from TBB101AP p where p.C01=a.A01" & If(kind = "", "", " and p.C04='" & kind & "'") & ")"
    End Function

    ''' <summary>進貨單: the goods received (TBB014: C16 total, C17 paid) not fully paid.</summary>
    Private Sub ShowGrid()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C18", ComboC18, "a.C01", TxtC01L.Text, TxtC01R.Text, txtKW.Text, "a.A01", "b.C02", v)
        pub_整批收付_Bind(mydt, DGV1, "select '' as SV,a.A01,a.C01,a.C16," & Ft_IIF_Isnull("a.C17", "0") & " as C17," & Ft_IIF_Isnull("b.C02", "''") & " as C02N," &
                 "a.C16-" & Ft_IIF_Isnull("a.C17", "0") & " as Amt,a.C16-" & Ft_IIF_Isnull("a.C17", "0") & " as InAmt,a.C02 from TBB014 a left join TBA006 b on a.C02=b.A01" &
                 " where a.C16-" & Ft_IIF_Isnull("a.C17", "0") & ">0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>銷售退回: the sales returns (TBB009R: C37 total, C38 settled) still to be refunded to the customer.</summary>
    Private Sub ShowGrid4()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("a.C43", ComboC43, "a.C01", TxtC01L2.Text, TxtC01R2.Text, txtKW2.Text, "a.A01", "b.C02", v)
        pub_整批收付_Bind(mydt4, DGV4, "select '' as SV,a.A01,a.C01,a.C37-a.C38 as Amt," & Ft_IIF_Isnull("b.C02", "''") & " as C04N,a.C04" &
                 " from TBB009R a left join TBA037 b on a.C04=b.A01 where a.C37-a.C38>0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>採購單: the deposits (TBB022.C25) of purchase orders not yet paid by a batch payment (kind 採購訂金).</summary>
    Private Sub ShowGrid5()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("", ComboC09, "a.C01", TxtC01L3.Text, TxtC01R3.Text, txtKW3.Text, "a.A01", "b.C02", v)
        Dim rest As String = "a.C25-" & pri_Paid(AdoConn1.puAllPay_OutCode_採購訂金)
        pub_整批收付_Bind(mydt5, DGV5, "select '' as SV,a.A01,a.C01," & rest & " as defAmt," & rest & " as Amt," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02" &
                 " from TBB022 a left join TBA006 b on a.C02=b.A01 where " & rest & ">0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub
    ''' <summary>其他支出: the payment requests (TBB167, lines TBB168 C05) not yet paid.</summary>
    Private Sub ShowGridDV6()
        Dim v As New List(Of Object)
        Dim w As String = pub_整批收付_Where("", ComboC04, "a.C01", TxtC01L4.Text, TxtC01R4.Text, txtKW4.Text, "a.A01", "b.C02", v)
        Dim rest As String = "(select " & Ft_IIF_Isnull("sum(d.C05)", "0") & " from TBB168 d where d.A01=a.A01)-" & pri_Paid()
        pub_整批收付_Bind(mydtDV6, DGV6, "select '' as SV,a.A01,a.C01," & rest & " as defAmt," & rest & " as Amt," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02" &
                 " from TBB167 a left join TBA006 b on a.C02=b.A01 where " & rest & ">0" & w & " order by a.C01,a.A01", v.ToArray)
    End Sub

    ''' <summary>費用: accounts A02 (name A02N) with amount C01 and note C02 taken off the payment.</summary>
    Private Sub ShowGrid2()
        pub_整批收付_Blank(mydt2, DataGridView2, False, "G2D", "A02", "A02N", "C01", "C02")
    End Sub
    ''' <summary>進貨折讓: the purchase returns (TBB016) taken off the payment; sub_進貨退回 fills it.</summary>
    Private Sub ShowGrid3()
        pub_整批收付_Blank(mydt3, DataGridView3, False, "G3D", "A01", "C01", "C11", "C02N", "C02", "defC11", "G3L")
    End Sub
    ''' <summary>付款支票: the cheques written (number A02, written C03, due C04, amount C08).</summary>
    Private Sub ShowGrid6()
        pub_整批收付_Blank(mydt6, DataGridView6, True, "G6D", "A02", "C03", "C04", "C08")
    End Sub
    ''' <summary>預付貨款折抵: the prepayments (TBB183) taken off the payment.</summary>
    Private Sub ShowGrid7()
        pub_整批收付_Blank(mydt7, DataGridView7, False, "G7D", "A01", "C01", "C09", "C02N", "C02", "defC09")
    End Sub

    ''' <summary>The values of column col of the rows of dt ticked in column ck ("V"), as an SQL list ('a','b'); "" when none.</summary>
    Private Function tb_in_ck_取值(ByVal dt As DataTable, ByVal ck As String, ByVal col As String) As String
        Return String.Join(",", dt.AsEnumerable().Where(Function(r) Trim(r(ck) & "") = "V" AndAlso Trim(r(col) & "") <> "").
                           Select(Function(r) SqlInsert(Trim(r(col) & ""), False)).Distinct())
    End Function
End Class
