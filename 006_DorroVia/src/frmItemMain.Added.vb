' Builds the item screen's three linked lists from one query. subShowRP reads one row per item and
' site into mydt_all and adds each row's product name (its name up to the first "-" or "_").
' pri_RPSum then folds those rows into mydt_all_2 by product, mydt_all_3 by site and mydt_all_4 by
' variant. The lists must be shown in that order, because the site and variant lists only filter
' mydt_all, and SNum2 rests on douTotalS from the last query.
Partial Public Class frmItemMain

    ''' <summary>bolQuery reads every item (TBA011) matching the filters at every site (TBA106): price, stock (TBB005), sold in
    ''' lblSMonth ~ lblEMonth (TBB009/TBB011), ordered and not sent (TBB009L/TBB011L), bought and not received (TBB022/TBB023).
    ''' The main list (DataRepeater1) shows one line per product, its variants ("-"/"_" specs) summed, sorted by ComboSort (the ComboC137 codes: A name, B code, C sales, F date).</summary>
    Private Sub subShowRP(ByVal bolQuery As Boolean)
        If bolQuery Then
            ' The two month bounds go first because the SNum1 subquery's "between ? and ?" comes
            ' before the filter placeholders appended from w; v must follow the placeholders'
            ' order in the text.
            Dim w As String = "", v As New List(Of Object) From {lblSMonth.Text, lblEMonth.Text}
            If TxtC01.Text.Trim <> "" Then w &= " and (a.A01 like ? or a.C01 like ?)" : v.Add("%" & TxtC01.Text.Trim & "%") : v.Add("%" & TxtC01.Text.Trim & "%")
            If Trim(ComboC04.SelectedValue & "") <> "" Then w &= " and a.C04=?" : v.Add(ComboC04.SelectedValue & "")
            If TxtC02.Text.Trim <> "" Then w &= " and a.A01 in (select A02 from TBA006Item where A01=?)" : v.Add(TxtC02.Text.Trim)
            ' Wraps a subquery so that an item with no matching rows yields 0 rather than null.
            Dim z = Function(q As String) Ft_IIF_Isnull("(" & q & ")", "0")
            ' TBA011 and TBA106 are joined without a condition, giving one row for each item at
            ' each site whose C08 is not 'Y'.
            mydt_all = SqlTableP(AdoConn1, "select a.A01 as PID,a.C01 as PName,a.C09 as Price,y.A01 as WHID,y.C01 as WHN," &
                z("select sum(x.C01) from TBB005 x where x.A01=a.A01 and x.A03=y.A01") & " as SNum," &
                z("select sum(b.C02) from TBB009 s inner join TBB011 b on s.A01=b.A01 where b.C01=a.A01 and s.C43=y.A01 and s.C01 between ? and ?") & " as SNum1," &
                z("select sum(b.C02) from TBB009L s inner join TBB011L b on s.A01=b.A01 where b.C01=a.A01 and s.C63=y.A01 and s.C45='1'") & " as SOdr," &
                z("select sum(b.C03-b.C06) from TBB022 s inner join TBB023 b on s.A01=b.A01 where b.C01=a.A01 and s.C09=y.A01 and s.C06<>'Y' and b.C03>b.C06") & " as PNum," &
                Ft_IIF_Isnull("(select max(s.C01) from " & If(datetype = "P", "TBB014 s inner join TBB015 b", "TBB009 s inner join TBB011 b") & " on s.A01=b.A01 where b.C01=a.A01)", "''") & " as PDATE" &
                " from TBA011 a,TBA106 y where y.C08<>'Y'" & w, v.ToArray)
            For Each c As String In {"Pmain", "s1", "s2", "o1", "o2", "PDATE0"} : mydt_all.Columns.Add(c, GetType(String)) : Next
            For Each r As DataRow In mydt_all.Rows
                ' Product key example: "Shirt-Red" gives "Shirt". Because i must be over 0, a name
                ' starting with "-" or "_" stays whole.
                Dim n As String = r("PName") & "", i As Integer = n.IndexOfAny({"-"c, "_"c})
                r("Pmain") = If(i > 0, n.Substring(0, i), n).Trim
                r("s1") = "" : r("s2") = "" : r("PDATE0") = r("PDATE") & ""
            Next
            If datetype <> "" Then
                Dim d1 As Integer = CINT_X(txtD1.Text), d2 As Integer = CINT_X(txtD2.Text)
                ' Rows are removed while looping, so the loop walks the array Select() returns
                ' rather than the Rows collection. A row with no valid date gets -1, which falls
                ' below any range starting at 0. For example, a last date 30 days ago is kept for
                ' 0~60 and dropped for 40~60.
                For Each r As DataRow In mydt_all.Select()
                    Dim d As Long = If(IsDate(r("PDATE")), DateDiff(DateInterval.Day, CDate(r("PDATE")), Now), -1)
                    If d < d1 OrElse d > d2 Then mydt_all.Rows.Remove(r)
                Next
            End If
            ' The total is taken before grouping, over the rows left after the date filter.
            ' Re-sorting with bolQuery False keeps the last query's total.
            douTotalS = (From r In mydt_all.AsEnumerable Select CDBL_X(r("SNum1"))).Sum
        End If
        mydt_all_2 = pri_RPSum(mydt_all.AsEnumerable, Function(r) r("Pmain") & "")
        Dim so As String = "PName"
        Select Case Trim(ComboSort.SelectedValue & "")
            Case "B" : so = "PID"
            Case "C" : so = "SNum1"
            Case "F" : so = "PDATE"
        End Select
        ' lkSort.Tag is "" or " Desc". ToTable copies the rows in sorted order, so the repeater
        ' sees that order.
        mydt_all_2.DefaultView.Sort = so & lkSort.Tag
        mydt_all_2 = mydt_all_2.DefaultView.ToTable
        ' DataBindings.Add throws if the same property is bound twice, so bindings are added only
        ' on the first call; later calls just swap DataSource.
        If bolRP1dBind Then
            pri_RPBind({LKPID, lblPname, lblPrice, lblSNum, lblSNum1, lblSNum2, lblSOdr, lblPNum, lblPDATE}, RPCols, mydt_all_2)
            bolRP1dBind = False
        End If
        DataRepeater1.DataSource = mydt_all_2
    End Sub

    ''' <summary>The rows of src summed per key: quantities added, the share of all sales (SNum2, %), the last date, the first code, name and price.</summary>
    Private Function pri_RPSum(ByVal src As IEnumerable(Of DataRow), ByVal key As Func(Of DataRow, String)) As DataTable
        Dim t As New DataTable
        For Each c As String In {"PID", "PName", "Price", "WHID", "WHN", "PDATE", "s1", "s2", "o1", "o2", "PDATE0"} : t.Columns.Add(c, GetType(String)) : Next
        For Each c As String In {"SNum", "SNum1", "SNum2", "SOdr", "PNum"} : t.Columns.Add(c, GetType(Double)) : Next
        For Each g In src.GroupBy(key)
            ' Code, price and site come from the group's first row; the name is the group key.
            Dim f As DataRow = g.First, n As DataRow = t.NewRow
            n("PID") = f("PID") : n("PName") = g.Key : n("Price") = FormatRound(f("Price"), False, False) : n("WHID") = f("WHID") : n("WHN") = f("WHN")
            For Each c As String In {"SNum", "SNum1", "SOdr", "PNum"} : n(c) = g.Sum(Function(r) CDBL_X(r(c))) : Next
            ' Example: SNum1 25 out of a douTotalS of 200 gives 12.5. A zero total gives 0 instead
            ' of dividing by zero.
            n("SNum2") = If(douTotalS = 0, 0, Math.Round(CDbl(n("SNum1")) * 100 / douTotalS, 1))
            ' Dates are compared as text; a group with no dates keeps "".
            n("PDATE") = g.Max(Function(r) r("PDATE") & "") : n("PDATE0") = n("PDATE")
            n("s1") = "" : n("s2") = "" : n("o1") = "" : n("o2") = ""
            t.Rows.Add(n)
        Next
        Return t
    End Function
    Private ReadOnly RPCols() As String = {"PID", "PName", "Price", "SNum", "SNum1", "SNum2", "SOdr", "PNum", "PDATE"}
    Private Sub pri_RPBind(ByVal ctrls() As Control, ByVal cols() As String, ByVal t As DataTable)
        ' cols(i) feeds ctrls(i), so the two arrays must be in the same order and cols at least as
        ' long.
        For i As Integer = 0 To ctrls.Length - 1
            ctrls(i).DataBindings.Add("Text", t, cols(i))
        Next
    End Sub

    ''' <summary>The sites of product name (DataRepeater2).</summary>
    Private Sub subShowRP2(ByVal name As String)
        ' Within one product, the grouping is by WHID, giving one line per site.
        mydt_all_3 = pri_RPSum(mydt_all.AsEnumerable.Where(Function(r) r("Pmain") & "" = name), Function(r) r("WHID") & "")
        If bolRP2dBind Then
            pri_RPBind({lblWHN_ID, lblWHN, lblSNumWH, lblSNum1WH, lblSNum2WH, lblSOdrWH, lblPNumWH}, {"WHID", "WHN", "SNum", "SNum1", "SNum2", "SOdr", "PNum"}, mydt_all_3)
            bolRP2dBind = False
        End If
        DataRepeater2.DataSource = mydt_all_3
    End Sub
    ''' <summary>The variants of product name at all sites (DataRepeater3), sorted by ComboC137.</summary>
    Private Sub subShowRP3(ByVal name As String)
        subShowRP4(name, "")
    End Sub
    ''' <summary>The variants of product name at site wh ("" all sites).</summary>
    Private Sub subShowRP4(ByVal name As String, ByVal wh As String)
        Dim t As DataTable = pri_RPSum(mydt_all.AsEnumerable.Where(Function(r) r("Pmain") & "" = name AndAlso (wh = "" OrElse r("WHID") & "" = wh)), Function(r) r("PID") & "")
        For Each r As DataRow In t.Rows
            ' pri_RPSum sets PName to the key, here the code, so the variant's own name is copied
            ' back from mydt_all; quotes are doubled for the Select filter.
            r("PName") = mydt_all.Select("PID='" & (r("PID") & "").Replace("'", "''") & "'")(0)("PName")
        Next
        pro_data_shot_X(t)
        mydt_all_4 = t
        If bolRP3dBind Then
            pri_RPBind({LKPID_A, lblPname_A, lblPrice_A, lblSNum_A, lblSNum1_A, lblSNum2_A, lblSOdr_A, lblPNum_A, lblPDATE_A}, RPCols, mydt_all_4)
            bolRP3dBind = False
        End If
        DataRepeater3.DataSource = mydt_all_4
    End Sub

    ''' <summary>The stock picture addresses of the current product (Panel1): by its code and by its name, at site wh when one is chosen.</summary>
    Private Sub show_picurl(ByVal wh As String)
        If DataRepeater1.CurrentItemIndex < 0 Then Exit Sub
        Dim id As String = DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim, nm As String = DataRepeater1.CurrentItem.Controls(lblPname.Name).Text.Trim
        Dim u = Function(s As String) pubhttpRpMain & "3WebImage.ashx?" & String.Format("A01={0}&A02={1}", EnCode(PubMSCompUser), EnCode(s)) & If(wh = "", "", "&A03=" & EnCode(wh))
        ' The code is cut like the product name, so "A100-RD" is sent as "A100". A03 is added only
        ' when a site is chosen.
        Dim i As Integer = id.IndexOfAny({"-"c, "_"c})
        TextBox1.Text = u(If(i > 0, id.Substring(0, i), id))
        TextBox2.Text = u(nm)
    End Sub
End Class
