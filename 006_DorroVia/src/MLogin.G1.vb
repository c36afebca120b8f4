Partial Module MLogin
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
