''' <summary>付款單 (TBB100AP, lines TBB101AP): the batch payments of a document, to look at or delete; a line paid what
''' fun_付款沖帳欄 names (a receipt's C17, a sale return's refund, an expense, a purchase order's deposit C29).</summary>
Public Class frmAPToReverse
    Public Sub New()
        InitializeComponent()
        myHead = "TBB100AP" : myLine = "TBB101AP"
    End Sub

    ''' <summary>The batch payments of document cA01.</summary>
    Public Function gHelp(ByVal cA01 As String) As Boolean
        Return pri_List(" where a.A01 in (select A01 from TBB101AP where C01=?)", cA01.Trim, cA01)
    End Function

    ''' <summary>The batch payments cA01 (a list of quoted numbers).</summary>
    Public Function gHelp_inA01(ByVal cA01 As String, ByVal le1 As Boolean, ByVal le2 As Boolean) As Boolean
        Return pri_List(" where a.A01 in (" & cA01 & ")", "", cA01)
    End Function

    Protected Overrides Function pri_Voucher() As String
        Return AdoConn1.puACC_InCode_整批付款
    End Function

    Protected Overrides Function pri_Paid(ByVal kind As String) As String()
        Return fun_付款沖帳欄(AdoConn1, kind)
    End Function

    ''' <summary>What the payment wrote beside its lines: the income lines (TBB102AP), the purchase returns set off (TBB106AP, each
    ''' return's TBB016.C12 back down), the cheques (TBB103AP, with their payable cheques, refused once one is cashed) and the
    ''' prepayments set off (TBB184AP, each prepayment's TBB183.C09 back down).</summary>
    Protected Overrides Function pri_Undo(ByVal no As String, ByRef msg As String) As Boolean
        If Not fun_應付票據_Del(AdoConn1, AdoConn1.puACC_InCode_整批付款, no, msg) Then Return False
        pri_Drop(no, "TBB102AP") : pri_Drop(no, "TBB103AP")
        pri_Drop(no, "TBB106AP", "TBB016", "C12", "C01", "C03")
        pri_Drop(no, "TBB184AP", "TBB183", "C09", "A02", "C02")
        Return True
    End Function
End Class
