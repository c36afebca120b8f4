' The batch adjustment that a document makes when it took stock from the blank batch.
Partial Module Fun_AppInv
    ''' <summary>
    ''' The negative stock (C01) of each blank-batch row of dsC (keys A01, A03..A07 of TBB005GS) is made good from the batches of
    ''' dsR of the same A01/A03, earliest first; rNo names the adjustment (kind:source). Each move is kept in TBB006RPGS, one row
    ''' for each side (A01 kind, A02 item, A03 line, A04 source document, A05..A08 the batch keys A04..A07, C01 day, C02 the
    ''' quantity that batch row gained, C05 warehouse, C07 memo), so that fun_Del批號調整單 can undo it.
    ''' </summary>
    Public Function fun_批號調整單(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal srcNo As String, ByVal day As String, ByVal dsC As DataTable, ByVal dsR As DataTable,
                               ByVal memo As String, ByRef rNo As String, ByRef rErr As String) As Boolean
        Const Keys As String = " where A01=? and A03=? and A04=? and A05=? and A06=? and A07=?"
        Dim K = Function(r As DataRow) New Object() {Trim(r("A01") & ""), Trim(r("A03") & ""), r("A04") & "", r("A05") & "", r("A06") & "", r("A07") & ""}
        Try
            rNo = kind & ":" & srcNo
            Dim line As Integer = CInt(CDBL_X(SqlP_Get(DB, "select max(A03) from TBB006RPGS where A01=? and A04=?", kind, srcNo.Trim)))
            Dim db1 As EZTSlogic.ClassDB = DB
            Dim Keep = Sub(r As DataRow, qty As Double)
                           line += 1
                           SqlP_Exec(db1, "insert into TBB006RPGS (A01,A02,A03,A04,A05,A06,A07,A08,C01,C02,C05,C07) values (?,?,?,?,?,?,?,?,?,?,?,?)",
                                     kind, Trim(r("A01") & ""), line, srcNo.Trim, r("A04") & "", r("A05") & "", r("A06") & "", r("A07") & "", day, qty, Trim(r("A03") & ""), memo)
                       End Sub
            For Each c As DataRow In dsC.Rows
                Dim need As Double = -CDBL_X(c("C01"))
                For Each r As DataRow In dsR.Select("A01='" & Trim(c("A01") & "").Replace("'", "''") & "' and A03='" & Trim(c("A03") & "").Replace("'", "''") & "'", "A05,A04")
                    If need <= 0 Then Exit For
                    Dim take As Double = Math.Min(need, CDBL_X(r("C01")))
                    If take <= 0 Then Continue For
                    SqlP_Exec(DB, "update TBB005GS set C01=C01-?" & Keys, New Object() {take}.Concat(K(r)).ToArray)
                    SqlP_Exec(DB, "update TBB005GS set C01=C01+?" & Keys, New Object() {take}.Concat(K(c)).ToArray)
                    Keep(r, -take) : Keep(c, take)
                    r("C01") = CDBL_X(r("C01")) - take : need -= take
                Next
            Next
            Return True
        Catch ex As Exception
            rErr = memo & " " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Undoes the batch adjustment kind of document srcNo that fun_批號調整單 made: each batch row it kept (TBB006RPGS) gives back
    ''' what it gained, and the record goes.</summary>
    Public Function fun_Del批號調整單(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal srcNo As String, ByRef rErr As String) As Boolean
        Try
            For Each r As DataRow In SqlP_Table(DB, "select A02,C05,A05,A06,A07,A08,C02 from TBB006RPGS where A01=? and A04=?", kind, srcNo.Trim).Rows
                SqlP_Exec(DB, "update TBB005GS set C01=C01-? where A01=? and A03=? and A04=? and A05=? and A06=? and A07=?",
                          CDBL_X(r("C02")), Trim(r("A02") & ""), Trim(r("C05") & ""), r("A05") & "", r("A06") & "", r("A07") & "", r("A08") & "")
            Next
            SqlP_Exec(DB, "delete from TBB006RPGS where A01=? and A04=?", kind, srcNo.Trim)
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
End Module
