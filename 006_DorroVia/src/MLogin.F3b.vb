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
End Module
