Partial Public Class prnSaleItemList
    ''' <summary>False with a message when nRows (plus the title rows) won't fit in one .xls sheet of 65,536 rows.</summary>
    Private Function fun_ExlRowMaxCk(ByVal nRows As Integer, ByRef msg As String) As Boolean
        msg = ""
        If nRows + 10 <= 65536 Then Return True
        msg = fw("資料筆數") & nRows & fw("超過Excel可容納的列數，請縮小查詢範圍。")
        Return False
    End Function
End Class
