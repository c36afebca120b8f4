''' <summary>
''' The balance changes of 修改儲值 (frmCardAdd: the stored value TBB144.C02 of a card, logged in TBB146 as old C04 and new
''' C05 value, as prnCardEditDiff reads it) and 修改積點 (frmCardAdd2: a customer's points TBA037.C48, logged as a TBB191
''' adjustment with its points added in TBB152 (C11 'C') or taken from the oldest TBB152 rows through TBB153, as
''' prnPointEditDiff reads them).
''' </summary>
Module CardBalance
    ''' <summary>The balance of card (stored value) or customer (bolPoints); "" when there is none.</summary>
    Public Function CardBalanceOf(ByRef DB As EZTSlogic.ClassDB, ByVal bolPoints As Boolean, ByVal cNo As String) As String
        If bolPoints Then Return SqlP_Get(DB, "select C48 from TBA037 where A01=?", cNo.Trim)
        Return SqlP_Get(DB, "select C02 from TBB144 where A01=? and A02='A'", cNo.Trim)
    End Function

    ''' <summary>Sets the balance of cNo from old to value in one transaction; False with rErr when it fails.</summary>
    Public Function CardBalanceSet(ByRef DB As EZTSlogic.ClassDB, ByVal bolPoints As Boolean, ByVal cNo As String, ByVal old As Double, ByVal value As Double,
                                   ByVal cMemo As String, ByRef rErr As String) As Boolean
        rErr = ""
        Dim no As String = NumberMY(DB, If(bolPoints, "TBB191", "TBB146"), "A01", Cdays, False), now As String = Format(TimeOfDay, "HH:mm")
        DB.objCmd.Transaction = DB.Cn.BeginTransaction
        Try
            If Not bolPoints Then
                SqlP_Exec(DB, "insert into TBB146 (A01,C01,C02,C03,C04,C05,C06) values (?,?,?,?,?,?,?)", no, Cdays, now, cNo.Trim, old, value, strUserName)
                SqlP_Exec(DB, "update TBB144 set C02=? where A01=? and A02='A'", value, cNo.Trim)
            Else
                Dim up As Double = Math.Max(value - old, 0), down As Double = Math.Max(old - value, 0)
                SqlP_Exec(DB, "insert into TBB191 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,?,?,?,?,'','',?,'','',?,?,?,?,?)",
                          no, If(up > 0, "A", "B"), Cdays, now, cNo.Trim, up, down, If(cMemo.Trim = "", fw("手動調整積點"), cMemo.Trim), value, Cdays, Cdays, PubLoginID, PubLoginID)
                If up > 0 Then SqlP_Exec(DB, "insert into TBB152 (A01,C01,C02,C03,C04,C05,C06,C07,C11) values (?,?,?,?,?,?,0,0,'C')", NumberMY(DB, "TBB152", "A01", Cdays, False), Cdays, no, cNo.Trim, fun_積點到期日(Cdays), up)
                For Each r As DataRow In SqlP_Table(DB, "select A01,C05-C06-C07 as Bal from TBB152 where C03=? and C05-C06-C07>0 order by C04,A01", cNo.Trim).Rows
                    If down <= 0 Then Exit For
                    Dim take As Double = Math.Min(down, CDBL_X(r("Bal")))
                    Dim seq As Integer = CINT_X(SqlP_Get(DB, "select max(A02) from TBB153 where A01=? and A02<99999", Trim(r("A01") & ""))) + 1
                    SqlP_Exec(DB, "insert into TBB153 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,'TBB191',?,?,?,'',?,0,0)", Trim(r("A01") & ""), seq, no, Cdays, take, cNo.Trim)
                    SqlP_Exec(DB, "update TBB152 set C06=C06+? where A01=?", take, Trim(r("A01") & ""))
                    down -= take
                Next
                If Not fun_cust_Points_addEdit(DB, "TBB191", no, 1, rErr) Then Throw New Exception(rErr)
            End If
            DB.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            rErr = ex.Message
            Return False
        End Try
    End Function
End Module
