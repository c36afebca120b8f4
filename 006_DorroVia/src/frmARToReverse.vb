''' <summary>收款單 (TBB100, lines TBB101): the batch receipts of a document or a customer, to look at or delete; a line took what
''' fun_收款沖帳欄 names (a sale's C38, a return's refund, an other income's C09, an order's deposit).</summary>
Public Class frmARToReverse
    Public Sub New()
        InitializeComponent()
        myHead = "TBB100" : myLine = "TBB101"
    End Sub

    ''' <summary>The batch receipts of document cA01.</summary>
    Public Function gHelp(ByVal cA01 As String, ByVal c2 As String, ByVal c3 As String) As Boolean
        Return pri_List(" where a.A01 in (select A01 from TBB101 where C01=?)", cA01.Trim, cA01)
    End Function

    ''' <summary>The batch receipts of customer cC02.</summary>
    Public Function gHelp_Show(ByVal cC02 As String, ByVal c2 As String) As Boolean
        Return pri_List(" where a.A01 in (select A01 from TBB101 where C02=?)", cC02.Trim, cC02)
    End Function

    ''' <summary>The batch receipts cA01 (a list of quoted numbers).</summary>
    Public Function gHelp_inA01(ByVal cA01 As String, ByVal le1 As Boolean, ByVal le2 As Boolean, ByVal le3 As Boolean, ByVal le4 As Boolean) As Boolean
        Return pri_List(" where a.A01 in (" & cA01 & ")", "", cA01)
    End Function

    Protected Overrides Function pri_Voucher() As String
        Return AdoConn1.puACC_InCode_整批收款
    End Function

    Protected Overrides Function pri_Paid(ByVal kind As String) As String()
        Return fun_收款沖帳欄(AdoConn1, kind)
    End Function

    ''' <summary>What the receipt wrote beside its lines: the income and expense lines (TBB102, TBB102Un, TBB102DEPT) with their
    ''' income/expense records (TBB012 kind X of the receipt, lines TBB013), the cheques (TBB103), the sales returns set off (TBB106,
    ''' each return's TBB009R.C38 back down) and the advance receipts set off (TBB188).</summary>
    Protected Overrides Function pri_Undo(ByVal no As String, ByRef msg As String) As Boolean
        If Not fun_DelTBB012(AdoConn1, "X", no, "A", msg) Then Return False
        For Each t As String In {"TBB102", "TBB102Un", "TBB102DEPT", "TBB103", "TBB188"}
            pri_Drop(no, t)
        Next
        pri_Drop(no, "TBB106", "TBB009R", "C38", "C01", "C03")
        Return True
    End Function
End Class
