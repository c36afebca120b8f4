Partial Module Fun_App2
    ''' <summary>Sets setting column col of table tb (of warehouse wh, or every row when wh is blank); bolShow shows a failure.</summary>
    Private Function UpSetting(ByVal tb As String, ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean, ByVal wh As String, ByVal bolShow As Boolean) As Boolean
        Return Exec_Sql(Fun_Days.AdoConn1, "update " & tb & " set " & col & "=" & SqlInsert(value, bolNumeric) & If(wh.Trim = "", "", " where A01=" & SqlInsert(wh)), 0, bolShow)
    End Function
    Public Function UpTBA001WH(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean, Optional ByVal wh As String = "", Optional ByVal bolShow As Boolean = False) As Boolean
        Return UpSetting("TBA001WH", col, value, bolNumeric, wh, bolShow)
    End Function
    Public Function UpTBA001WHM(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean, Optional ByVal wh As String = "", Optional ByVal bolShow As Boolean = False) As Boolean
        Return UpSetting("TBA001WHM", col, value, bolNumeric, wh, bolShow)
    End Function
    Public Function UpTBA001M(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean) As Boolean
        Return UpSetting("TBA001M", col, value, bolNumeric, "", False)
    End Function
End Module
