''' <summary>預付貨款 to take off a batch payment: the prepayments (TBB183, C06 less C09 already used) with a balance left, of the suppliers
''' cC02 (a list of quoted codes; all when empty).</summary>
Public Class frmAPAdPay
    Public Function gHelp(ByRef aRet() As String, ByVal cA01 As String, ByVal cC02 As String) As Boolean
        Return pri_Pick(aRet, "select a.A01,a.C01,a.C06-a.C09 as C09," & Ft_IIF_Isnull("b.C02", "''") & " as C02N,a.C02 from TBB183 a left join TBA006 b on a.C02=b.A01 where a.C06-a.C09>0" &
                        If((cC02 & "").Trim = "", "", " and a.C02 in (" & cC02 & ")"), cA01)
    End Function
End Class
