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

    ' The income/expense records (TBB012 head, TBB013 lines) that other documents make for themselves.
    ''' <summary>
    ''' New TBB012 head: no gets its number; type (C02) income or expense, amounts C03/C04, made by userName,
    ''' for source kind (C10) and its number srcNo (C11), at site wh (C19), with memo (C13).
    ''' </summary>
    Public Sub sub_OtherMather(ByRef DB As EZTSlogic.ClassDB, ByRef no As String, ByVal day As String, ByVal type As String, ByVal amt1 As Object, ByVal amt2 As Object,
                               ByVal userName As String, ByVal kind As String, ByVal srcNo As String, ByVal wh As String, ByVal memo As String)
        no = NumberMY(DB, "TBB012", "A01", day)
        Dim t As String = Fun_App10.dayHms()
        SqlP_Exec(DB, "insert into TBB012 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23)" &
                  " values (?,'A',?,?,?,?,'','','',?,'',?,?,?,?,'','','',0,0,?,?,?,?,?)",
                  no, day, type, CDBL_X(amt1), CDBL_X(amt2), userName, kind, srcNo, Ctime(), memo, wh, t, t, PubLoginID, PubLoginID)
    End Sub
    ''' <summary>Next line of TBB012 no: account code, summary text, amount, and whether it was paid in cash (C05 Y/N).</summary>
    Public Sub sub_OtherInData(ByRef DB As EZTSlogic.ClassDB, ByVal no As String, ByVal code As String, ByVal text As String, ByVal amt As Object, Optional ByVal yCash As Boolean = False)
        If no.Trim = "" Then Return
        SqlP_Exec(DB, "insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09) values (?,'A',?,?,?,?,'',?,'','','','')",
                  no, CDBL_X(SqlP_Get(DB, "select max(A03) from TBB013 where A01=?", no)) + 1, code, Left(text, 255), CDBL_X(amt), If(yCash, "Y", "N"))
    End Sub
    ''' <summary>The head's amounts become the sum of its lines.</summary>
    Public Sub sub_OtherMatherUpSum(ByRef DB As EZTSlogic.ClassDB, ByVal no As String)
        Dim sum As Double = CDBL_X(SqlP_Get(DB, "select sum(C03) from TBB013 where A01=?", no))
        SqlP_Exec(DB, "update TBB012 set C03=?,C04=? where A01=?", sum, sum, no)
    End Sub
End Module
