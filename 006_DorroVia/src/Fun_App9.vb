' Module Fun_App9: item unit and per-store price helpers the forms call.
Partial Module Fun_App9
    ''' <summary>
    ''' Splits qty into whole purchase units of unitQty each (s1) and the rest (s2); returns it as
    ''' text, "3 箱 2 個" with the unit names given, "3 2" without.
    ''' </summary>
    Public Function fun_單位換算(ByVal qty As Object, ByVal unitQty As Object, Optional ByVal unitName As Object = "", Optional ByVal unitQtyName As Object = "",
                             Optional ByRef s1 As String = "", Optional ByRef s2 As String = "") As String
        Dim q As Double = CDBL_X(qty), u As Double = CDBL_X(unitQty)
        If u <= 0 Then u = 1
        s1 = Math.Floor(q / u).ToString
        s2 = (q - Math.Floor(q / u) * u).ToString
        Return Trim(s1 & " " & unitQtyName & " " & s2 & " " & unitName)
    End Function
    ''' <summary>The store price of each item at warehouse wh (TBA011WH.C01) as C09, for a left join on A01.</summary>
    Public Function Ft_TBA011_WHC09(ByVal wh As Object) As String
        Return "(select A01,C01 as C09 from TBA011WH where A02=" & SqlInsert(wh & "") & ")"
    End Function
    ''' <summary>
    ''' Gives the items marked free to sell (TBA011.C59='Y') a store price row (TBA011WH) in every
    ''' warehouse that lacks one, at the item's own price C09.
    ''' </summary>
    Public Sub Pub_Free_Sellp(ByRef DB As EZTSlogic.ClassDB)
        Exec_Sql(DB, "insert into TBA011WH (A01,A02,C01) select a.A01,w.A01,a.C09 from TBA011 a, TBA106 w where a.C59='Y' and not exists " &
                 "(select 1 from TBA011WH x where x.A01=a.A01 and x.A02=w.A01)", 0, False)
    End Sub
End Module
