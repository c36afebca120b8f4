Partial Module MLogin
    ''' <summary>An empty text column of n characters in a select ... into.</summary>
    Public Function Ft_Cast_nvarchar(ByVal n As Integer) As String
        Return If(MS(), "cast('' as nvarchar(" & n & "))", "''")
    End Function
    ''' <summary>Stock per warehouse (A03) of item: for a combination item (bolGroup) the sets its parts (TBA011GRIT C01, C02 per set)
    ''' make up, else TBB005's row; columns A01, A03, C01 stock, C03 on order, C04 being bought.</summary>
    Public Function Ft_TBB5_A01A03C01(ByVal item As String, ByVal bolGroup As Boolean) As String
        If Not bolGroup Then Return "(select A01,A03,C01,C03,C04 from TBB005 where A01=" & SqlInsert(item) & ")"
        Return "(select " & SqlInsert(item) & " as A01,w.A03,min(w.C01/g.C02) as C01,0 as C03,0 as C04 from TBA011GRIT g inner join TBB005 w on g.C01=w.A01" &
            " where g.A01=" & SqlInsert(item) & " and g.C02<>0 group by w.A03)"
    End Function

    ''' <summary>x as a whole number in SQL.</summary>
    Public Function Ft_Cint(ByVal x As String) As String
        Return If(MS(), "convert(int," & x & ")", "CInt(" & x & ")")
    End Function
    ''' <summary>"(c1 like '%v%' or c2 like '%v%')": the value found in either column.</summary>
    Public Function Ft_Like_OR2(ByVal c1 As String, ByVal c2 As String, ByVal value As Object) As String
        Return "(" & Ft_Like("", c1, value).Trim & Ft_Like("or", c2, value) & ")"
    End Function
    ''' <summary>Stock per item and batch keys (TBB005GS A04..A07) of warehouse wh, all warehouses when wh is blank.</summary>
    Public Function Ft_TBB5_A01C01_GS(ByVal wh As Object) As String
        Return "(select A01,A04,A05,A06,A07,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04 from TBB005GS" &
            If(Trim(wh & "") = "", "", " where A03=" & SqlInsert(wh)) & " group by A01,A04,A05,A06,A07)"
    End Function
    ''' <summary>Ft_Update_Join with a third table c joined to b on join2.</summary>
    Public Function Ft_Update_Join_Join(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal setExpr As String, ByVal join1 As String, ByVal join2 As String, Optional ByVal where As String = "") As String
        Dim w As String = If(where.Trim = "", "", " where " & where)
        If MS() Then Return "update a set " & setExpr & " from " & t1 & " a inner join " & t2 & " b on " & join1 & " inner join " & t3 & " c on " & join2 & w
        Return "update (" & t1 & " a inner join " & t2 & " b on " & join1 & ") inner join " & t3 & " c on " & join2 & " set " & setExpr & w
    End Function
End Module
