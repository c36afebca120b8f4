Imports EZTSlogic
Imports System.Text
Partial Public Class frmCostFeedback6
    ''' <summary>The promotions of this kind (TBA160.C14 = my商品_分類) still in force, with the one in TxtA01.</summary>
    Private Function SetUpdateWhereStr() As String
        Return String.Format(" Select a.* from TBA160 a where a.C11='' and a.C14={0} or (a.A01={1}) order by 1", SqlInsert(my商品_分類, False), SqlInsert(TxtA01.Text))
    End Function

    ''' <summary>A new promotion for the items handed in (my_addItem: itemcode, itemname), as item rows of one each, and one tier of quantity 1.</summary>
    Private Sub pri_additem()
        cmdAdd_Click(cmdAdd, EventArgs.Empty)
        If my_addItem.Rows.Count > 0 Then mydt2.Clear()
        For Each r As DataRow In my_addItem.Rows
            Dim d As DataRow = mydt2.NewRow
            d("G1D") = "DL" : d("G1類別代號") = "A" : d("G1類別名稱") = "商品" : d("G1紅藍標") = "" : d("G1組合數量") = 1
            d("G1項目代號") = r("itemcode").ToString : d("G1項目名稱") = r("itemname").ToString
            mydt2.Rows.Add(d)
        Next
        If mydt6.Rows.Count > 0 AndAlso CDBL_X(mydt6.Rows(0)("G2數量")) = 0 Then mydt6.Rows(0)("G2數量") = 1
    End Sub

    ''' <summary>
    ''' Rewrites the detail tables of the promotion in TxtA01 from the grids, through DB and its transaction: items and categories
    ''' (TBA164, C03 the quantity of a combination), stores (TBA162), customer types (TBA163), days (TBA161) and tiers (TBA165).
    ''' A promotion needs at least one tier and one item or category; an item may stand once.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB) As String
        Dim a01 As String = TxtA01.Text.Trim
        Dim items = mydt2.AsEnumerable().Where(Function(r) r("G1項目代號").ToString.Trim <> "").ToList()
        Dim tiers = mydt6.AsEnumerable().Where(Function(r) CDBL_X(r("G2數量")) > 0).ToList()
        If tiers.Count = 0 Then Err.Raise(1, , "[折扣方式]必須輸入資料.")
        If items.Count = 0 Then Err.Raise(1, , "[限制商品,類別]必須輸入資料.")
        Dim dup = items.GroupBy(Function(r) r("G1類別代號").ToString.Trim & "|" & r("G1項目代號").ToString.Trim).FirstOrDefault(Function(g) g.Count > 1)
        If dup IsNot Nothing Then Err.Raise(1, , "類別:" & dup(0)("G1類別名稱") & "  項目名稱:" & dup(0)("G1項目名稱") & vbCrLf & "重覆")
        For Each t As String In {"TBA164", "TBA162", "TBA163", "TBA161", "TBA165"}
            SqlP_Exec(DB, "delete from " & t & " where A01=?", a01)
        Next
        Dim n As Integer = 0
        For Each r In items
            n += 1
            SqlP_Exec(DB, "insert into TBA164(A01,A02,C01,C02,C03,C04,C05,C06) values(?,?,?,?,?,'',?,0)", a01, n, r("G1類別代號").ToString.Trim, r("G1項目代號").ToString.Trim, CDBL_X(r("G1組合數量")), r("G1紅藍標").ToString)
        Next
        For Each g In {New With {.dt = mydt3, .tb = "TBA162", .c = "G3據點代號"}, New With {.dt = mydt4, .tb = "TBA163", .c = "G4顧客身份代號"}, New With {.dt = mydt5, .tb = "TBA161", .c = "G5指定日期"}}
            n = 0
            For Each r As DataRow In g.dt.Rows
                If r(g.c).ToString.Trim = "" Then Continue For
                n += 1
                SqlP_Exec(DB, "insert into " & g.tb & "(A01,A02,C01) values(?,?,?)", a01, n, r(g.c).ToString.Trim)
            Next
        Next
        n = 0
        For Each r In tiers
            n += 1
            SqlP_Exec(DB, "insert into TBA165(A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20) values(?,?,?,?,?,?,?,?,?,?,?,?,'',0,'',0,'','',?,0,?,?)",
                      a01, n, CDBL_X(r("G2數量")), r("G2折扣類型").ToString.Trim, r("G2折扣依據").ToString.Trim, CDBL_X(r("G2金額折數")),
                      r("G2贈品一代號").ToString.Trim, CDBL_X(r("G2數量1")), r("G2贈品二代號").ToString.Trim, CDBL_X(r("G2數量2")),
                      r("G2贈品三代號").ToString.Trim, CDBL_X(r("G2數量3")), r("G2最低贈品").ToString.Trim, CDBL_X(r("G2紅標數")), CDBL_X(r("G2藍標數")))
        Next
        Return ""
    End Function
End Class
