' The batch adjustment that a document makes when it took stock from the blank batch (helper G2b).
Partial Module Fun_AppInv
    ''' <summary>
    ''' The negative stock (C01) of each blank-batch row of dsC (keys A01, A03..A07 of TBB005GS) is made good from the batches of
    ''' dsR of the same A01/A03, earliest first; rNo names the adjustment (kind:source).
    ''' </summary>
    Public Function fun_批號調整單(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal srcNo As String, ByVal day As String, ByVal dsC As DataTable, ByVal dsR As DataTable,
                               ByVal memo As String, ByRef rNo As String, ByRef rErr As String) As Boolean
        Const Keys As String = " where A01=? and A03=? and A04=? and A05=? and A06=? and A07=?"
        Dim K = Function(r As DataRow) New Object() {Trim(r("A01") & ""), Trim(r("A03") & ""), r("A04") & "", r("A05") & "", r("A06") & "", r("A07") & ""}
        Try
            rNo = kind & ":" & srcNo
            For Each c As DataRow In dsC.Rows
                Dim need As Double = -CDBL_X(c("C01"))
                For Each r As DataRow In dsR.Select("A01='" & Trim(c("A01") & "").Replace("'", "''") & "' and A03='" & Trim(c("A03") & "").Replace("'", "''") & "'", "A05,A04")
                    If need <= 0 Then Exit For
                    Dim take As Double = Math.Min(need, CDBL_X(r("C01")))
                    If take <= 0 Then Continue For
                    SqlP_Exec(DB, "update TBB005GS set C01=C01-?" & Keys, New Object() {take}.Concat(K(r)).ToArray)
                    SqlP_Exec(DB, "update TBB005GS set C01=C01+?" & Keys, New Object() {take}.Concat(K(c)).ToArray)
                    r("C01") = CDBL_X(r("C01")) - take : need -= take
                Next
            Next
            Return True
        Catch ex As Exception
            rErr = memo & " " & ex.Message
            Return False
        End Try
    End Function
End Module
