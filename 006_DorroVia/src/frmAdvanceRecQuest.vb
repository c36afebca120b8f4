''' <summary>預收貨款單查詢 (TBB187): frmAdvanceRec reads the filters from aSend(0..4) and positions on aRet(1); frmACMainPay's reminders
''' pass the documents to list in cFilter.</summary>
Public Class frmAdvanceRecQuest
    Public Function gHelp(ByVal cTitle As String, ByRef aField() As String, ByRef aRet() As String, ByRef aSend() As String, ByVal cStore As Object, ByVal cFilter As String, ByRef cSearch As String) As Boolean
        myTable = "TBB187" : myNameTable = "TBA037"
        If cTitle & "" <> "" Then Text = cTitle
        Return pri_Quest(cStore, cFilter, aSend, aRet)
    End Function
End Class
