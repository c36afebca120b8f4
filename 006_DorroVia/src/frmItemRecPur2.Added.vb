Partial Public Class frmItemRecPur2
    ''' <summary>The expiry date of goods received on day that keep for days days; False when day or days is no date or number.</summary>
    Private Function fun_chackItem_有效期限(ByVal day As String, ByVal days As String, ByRef rDay As String) As Boolean
        If Not IsDate(day) OrElse Not IsNumeric(days) Then Return False
        rDay = DateAdd(DateInterval.Day, CDbl(days), CDate(day)).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        Return True
    End Function
End Class
