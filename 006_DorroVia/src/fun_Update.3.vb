' Brings a database forward one numbered step at a time, from the number after PcnMinDBNo up to
' PcnMinNo, by sending each step number to its own update routine. SubSqlMinUp_10166 is the single
' driver: a For loop walks the numbers in ascending order and a Select Case on the number's string
' form picks the routine, with 10184, 10190 and 10193 going to the shared UpdateDBNo. Every
' matched step opens a transaction on DB.Cn, attaches it to DB.objCmd, calls its routine with
' AdoConn1 and the step number as text, and commits. A failure rolls back only the current step's
' transaction and raises error 1, which ends the loop and is raised again to the caller, so steps
' already committed stay in place.
Partial Module fun_Update
    ''' <summary>
    ''' Takes DB ByRef but only reads DB.Cn and DB.objCmd from it. The range bounds come from
    ''' PcnMinNo and PcnMinDBNo, and the connection handed to each step is AdoConn1, all declared
    ''' outside this file, so they must be set before this sub is called. Success is silent, and any
    ''' failure reaches the caller as error number 1 raised from the outer Catch.
    ''' </summary>
    Public Sub SubSqlMinUp_10166(ByRef DB As EZTSlogic.ClassDB)
        ' The outer Try catches errors raised by a failing step and also errors from the setup
        ' lines, such as CInt failing on a PcnMinDBNo that is not numeric text, and turns each
        ' into error 1 for the caller.
        Try
            ' Min_web is the last step to apply and Min_action the first; both are Integer, so the
            ' loop bounds are whole numbers.
            Dim Min_web, Min_action As Integer, Min_id As String
            Min_id = "10166"
            ' The first step is one past the stored number, so the step already recorded in
            ' PcnMinDBNo is not run again. Example: PcnMinDBNo = "10189" and PcnMinNo = 10193 give
            ' Min_action = 10190 and Min_web = 10193, and the loop visits 10190, 10191, 10192 and
            ' 10193 in that order.
            Min_web = PcnMinNo : Min_action = CInt(PcnMinDBNo) + 1
            ' Counts upward by one. When Min_action is greater than Min_web, for example
            ' PcnMinDBNo = "10220" with PcnMinNo = 10220, the body never runs and the sub returns
            ' without touching the database.
            For i = Min_action To Min_web
                ' Matching is on the decimal string of i, so each Case must be written as exactly
                ' those digits. A number with no Case falls through the Select and is passed over
                ' without any error.
                Select Case CStr(i)
                    ' Every Case below repeats the same steps as this one. Inside the block the
                    ' order matters: the transaction is begun and attached before the step routine
                    ' runs, and Commit comes only after that routine returns without throwing.
                    Case "10166" '----固定模式
                        Try
                            ' BeginTransaction opens a new transaction on DB.Cn, and assigning it
                            ' to DB.objCmd.Transaction makes commands run through DB.objCmd part
                            ' of it. A fresh transaction is opened for each step, so each step
                            ' commits or rolls back on its own.
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            ' The step routine receives AdoConn1 and the step number as text, here
                            ' "10166", rather than DB itself.
                            Update10166(AdoConn1, CStr(i))
                            ' Reached only if the step routine returned normally; once committed,
                            ' this step's work through DB.objCmd is not undone by a later step's
                            ' failure.
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' Undoes the work of this step only; steps committed in earlier
                            ' iterations remain. If Rollback itself throws, that exception skips
                            ' the Err.Raise below and goes straight to the outer Catch, which
                            ' still raises error 1.
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            ' Raising error 1 here leaves the loop at once, so no higher step
                            ' number is attempted after a failure; the outer Catch receives the
                            ' error and raises it again.
                            Err.Raise(1)
                        End Try
                    ' Steps 10166 through 10177 are consecutive, so any range lying inside them
                    ' runs every number it covers, each in its own transaction.
                    Case "10167" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10167(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10168" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10168(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10169" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10169(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10170" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10170(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10171" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10171(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10172" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10172(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10173" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10173(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10174" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10174(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10175" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10175(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10176" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10176(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10177" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10177(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' No Case exists for 10178 through 10183, so those numbers are passed over.
                    ' 10184, like 10190 and 10193, goes to UpdateDBNo instead of a routine of its
                    ' own, but still inside its own transaction.
                    Case "10184" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            ' UpdateDBNo receives the step number as text, so the same routine is
                            ' called for each of these three numbers with a different value.
                            UpdateDBNo(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10185 and 10186 follow 10184 directly, each with a routine of its own.
                    Case "10185" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10185(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10186" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10186(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Numbers 10187 to 10189 have no Case and are skipped; with PcnMinDBNo =
                    ' "10186" and PcnMinNo = 10190, only 10190 does any work, through UpdateDBNo.
                    Case "10190" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10191" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10191(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10192" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10192(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Third number routed to UpdateDBNo. In the example PcnMinDBNo = "10189",
                    ' PcnMinNo = 10193, the run ends here after 10190, 10191 and 10192 have each
                    ' committed separately.
                    Case "10193" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10194 through 10202 every number has a Case, so each number in that
                    ' stretch runs its own routine in its own transaction.
                    Case "10194" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10194(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10195" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10195(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10196" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10196(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10197" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10197(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10198" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10198(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10199" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10199(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10200" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10200(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10201" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10201(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10202" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10202(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10203 has no Case, so a range from 10202 to 10204 runs 10202 and 10204 only.
                    Case "10204" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10204(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10205 has no Case and is skipped in the same way.
                    Case "10206" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10206(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10207" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10207(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10208" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10208(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10209" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10209(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10210" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10210(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10211" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10211(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10212" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10212(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10213" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10213(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10214" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10214(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10215" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10215(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10216" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10216(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10217 and 10218 have no Case; the loop goes from 10216 straight to the next
                    ' real work at 10219.
                    Case "10219" '----固定模式
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10219(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Highest number handled here; any i above 10220 matches no Case, so a
                    ' PcnMinNo beyond it only adds iterations that do nothing.
                    Case "10220"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10220(AdoConn1, CStr(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                End Select
            Next
        Catch ex As Exception
            Err.Description = Err.Description
            ' Passes any error on as error 1, including the error 1 raised by a failed step. Steps
            ' committed before the failure stay committed, so a later call with the same
            ' PcnMinDBNo would start again at the number after it and rerun steps that already
            ' succeeded, unless PcnMinDBNo has been advanced elsewhere.
            Err.Raise(1)
        End Try
    End Sub
End Module
