''' <summary>預付貨款單查詢 (TBB183): frmAdvancePay reads the filters from aSend(0..4) and positions on aKey(1).</summary>
Public Class frmAdvancePayQuest
    Public Function gHelp(ByVal cForm As String, ByVal cTitle() As String, ByRef aKey() As String, ByRef aSend() As String, ByVal cStore As Object, ByVal cForm2 As String) As Boolean
        myTable = "TBB183" : myNameTable = "TBA006"
        Return pri_Quest(cStore, "", aSend, aKey)
    End Function
End Class
