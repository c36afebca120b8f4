''' <summary>進貨退回 to take off a batch payment: the purchase returns (TBB016, C11 less C12 already used) with a balance left.</summary>
Public Class frmAPRSAll
    Public Function gHelp(ByRef aRet() As String, ByVal cA01 As String) As Boolean
        Return pri_Pick(aRet, "select a.A01,a.C01,a.C11-a.C12 as C11," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02 from TBB016 a left join TBA006 b on a.C02=b.A01 where a.C11-a.C12>0", cA01)
    End Function
End Class
