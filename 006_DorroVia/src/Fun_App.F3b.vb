Partial Module Fun_App
    ''' <summary>How many different values column col holds in dt (rCount); 1 or less means every line has the same one.</summary>
    Public Sub datatable_group(ByVal dt As DataTable, ByRef rCount As Integer, ByVal col As String)
        rCount = dt.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) Trim(r(col) & "")).Distinct().Count()
    End Sub
    ''' <summary>fun_get稅額計算 with the amounts rounded to digits decimals (PuC748) instead of whole dollars.</summary>
    Public Sub fun_get稅額計算_9Q(ByRef datax As String, ByRef datax1 As String, ByRef datax2 As String, ByVal TRamt As Object,
                              ByVal fiAmt As Object, ByVal fi As Object, ByRef flagRoundADD As Boolean, ByVal digits As Object)
        Dim rate As Double = CDBL_X(PuC20), total As Double = CDBL_X(TRamt), taxable As Double = total - If(CINT_X(fi) > 0, CDBL_X(fiAmt), 0)
        Dim exact As Double = taxable * rate / (1 + rate)
        Dim tax As Double = Fun_App10.FRd_9Q(exact, CINT_X(digits))
        flagRoundADD = tax <> exact
        datax = Fun_App10.FRd_9Q(total - tax, CINT_X(digits)).ToString : datax1 = tax.ToString : datax2 = total.ToString
    End Sub
End Module
