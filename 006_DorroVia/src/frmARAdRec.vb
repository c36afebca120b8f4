''' <summary>預收貨款 to take off a batch receipt: the advance receipts (TBB187, C06 less C09 already used) with a balance left.</summary>
Public Class frmARAdRec
    Public Function gHelp(ByRef aRet() As String, ByVal cA01 As String) As Boolean
        Return pri_Pick(aRet, "select a.A01,a.C01,a.C06-a.C09 as C09," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02 from TBB187 a left join TBA037 b on a.C02=b.A01 where a.C06-a.C09>0", cA01)
    End Function
End Class
