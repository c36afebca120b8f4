' Steps through a range of numbers one at a time, from one past PcnMinDBNo up to PcnMinNo, and
' runs the routine of the same number for each number that has a matching case. Each routine runs
' inside its own transaction, which is begun on DB.Cn and attached to DB.objCmd. The routines
' themselves are handed AdoConn1 and the number as text, so the passed DB and AdoConn1 are shared
' state that this loop and the routines rely on together. Steps run strictly in ascending order,
' and each one is committed before the next starts. A failure rolls back only the current step and
' then ends the whole run through the empty outer handler, without reaching the caller.
Partial Module fun_Update
    ''' <summary>
    ''' Runs every numbered step whose number lies between CInt(PcnMinDBNo)+1 and PcnMinNo, and
    ''' stops early on reaching 10105. Both bounds come from outside the method and are read once at
    ''' entry. DB is passed ByRef, but the body only reads its Cn and objCmd members and never
    ''' replaces the reference. The sub returns nothing and never throws to its caller: any failure,
    ''' including the error raised after a rollback, lands in the empty outer Catch.
    ''' </summary>
    Sub SubSqlMinUp(ByRef DB As EZTSlogic.ClassDB)
        ' Local upper bound for the loop, filled from PcnMinNo once the Try has started.
        Dim PcnNoStart As Integer
        ' The bounds and every step sit inside this one Try, so an error at any point, before or
        ' during a step, stops all further iterations.
        Try
            ' Assigned inside the Try, so any failure reading or converting PcnMinNo is absorbed
            ' by the outer Catch before any step runs.
            PcnNoStart = PcnMinNo
            ' The start is one past PcnMinDBNo, so the step equal to PcnMinDBNo itself is treated
            ' as already done. CInt accepts a numeric text such as "10015", while non-numeric text
            ' throws here and ends the method through the outer Catch. Example: PcnMinDBNo = 10015
            ' and PcnMinNo = 10022 give i = 10016 to 10022, so 10016, 10018, 10020, 10021 and
            ' 10022 run while 10017 and 10019 pass with nothing done. With PcnMinDBNo = 10030 and
            ' PcnMinNo = 10025 the start 10031 exceeds the end and the body never runs.
            For i As Integer = CInt(PcnMinDBNo) + 1 To PcnNoStart
                ' The counter is turned into its decimal text, so i = 10011 matches the label
                ' "10011". Any number without a label, including everything below 10011 and every
                ' gap between labels, matches no case, and the loop simply moves on to the next
                ' number.
                Select Case CStr(i)
                    ' Every case below has the same shape: start a transaction, run the step and
                    ' commit, or on error roll back and raise. Only the routine that is called
                    ' changes.
                    Case "10011"
                        ' Each step has its own Try, so its rollback targets only the transaction
                        ' that this step opened.
                        Try
                            ' The transaction is begun on DB.Cn and stored on DB.objCmd, so
                            ' commands issued through that command object during the step join it.
                            ' The step routine receives AdoConn1 rather than DB, so its work falls
                            ' inside this transaction only as far as it goes through that same
                            ' connection and command.
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            ' Passes the step number as text alongside the connection. The text is
                            ' the same string as the case label.
                            Update10011(AdoConn1, "10011")
                            ' Commit is reached only if the routine returns without throwing. Each
                            ' step is therefore applied whole or not at all, and steps already
                            ' committed in this call stay in place if a later one fails.
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' Undoes whatever the failing step did under this transaction before
                            ' the error is raised again.
                            DB.objCmd.Transaction.Rollback()
                            ' Assigns the current error description back to itself, so the text
                            ' carried by the raised error stays as it was.
                            Err.Description = Err.Description
                            ' Raises error number 1 out of the inner Catch. The empty outer Catch
                            ' takes it and ends the loop, so every later step in the range is
                            ' skipped and the caller is not told. Example: with PcnMinDBNo = 10010
                            ' and PcnMinNo = 10013, a failure in 10012 leaves 10011 committed,
                            ' rolls 10012 back and never attempts 10013.
                            Err.Raise(1)
                        End Try
                    ' 10011, 10012 and 10013 are consecutive, so a range covering all three runs
                    ' them on successive iterations, each in a separate transaction.
                    Case "10012"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10012(AdoConn1, "10012")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10013"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10013(AdoConn1, "10013")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10014"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10014(AdoConn1, "10014")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10015"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10015(AdoConn1, "10015")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10016"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10016(AdoConn1, "10016")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' There is no case for 10017, so a range reaching it passes one idle iteration
                    ' before this step.
                    Case "10018"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10018(AdoConn1, "10018")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10019 has no case. With PcnMinNo = 10019, the last step that does any work
                    ' is 10018.
                    Case "10020"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10020(AdoConn1, "10020")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10021"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10021(AdoConn1, "10021")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10022"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10022(AdoConn1, "10022")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10023 is absent, so going on from 10022 the loop idles once before this
                    ' step.
                    Case "10024"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10024(AdoConn1, "10024")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10025 likewise has no case, and the loop advances past it with nothing done.
                    Case "10026"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10026(AdoConn1, "10026")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10027"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10027(AdoConn1, "10027")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10028"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10028(AdoConn1, "10028")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10029"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10029(AdoConn1, "10029")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10030"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10030(AdoConn1, "10030")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10031 is passed over silently between 10030 and this step.
                    Case "10032"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10032(AdoConn1, "10032")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Neither 10033 nor 10034 has a case, so a range ending at 10034 does its last
                    ' work at 10032.
                    Case "10035"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10035(AdoConn1, "10035")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10035 through 10047 every number has a case, so a range inside this
                    ' stretch runs one step per iteration with no idle passes.
                    Case "10036"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10036(AdoConn1, "10036")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10037"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10037(AdoConn1, "10037")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10038"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10038(AdoConn1, "10038")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10039"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10039(AdoConn1, "10039")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10040"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10040(AdoConn1, "10040")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10041"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10041(AdoConn1, "10041")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10042"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10042(AdoConn1, "10042")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' If this step throws, the steps up to 10042 that ran in this call remain
                    ' committed and 10043 is rolled back. Nothing from 10044 on is attempted, even
                    ' when PcnMinNo is higher.
                    Case "10043"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10043(AdoConn1, "10043")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10044"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10044(AdoConn1, "10044")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10045"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10045(AdoConn1, "10045")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10046"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10046(AdoConn1, "10046")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10047"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10047(AdoConn1, "10047")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10048 and 10049 have no case, so two idle iterations come before this step
                    ' when the range spans them.
                    Case "10050"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10050(AdoConn1, "10050")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10051 is passed over between 10050 and this step.
                    Case "10052"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10052(AdoConn1, "10052")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10052 through 10056 are consecutive, so these five steps run on successive
                    ' iterations.
                    Case "10053"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10053(AdoConn1, "10053")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10054"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10054(AdoConn1, "10054")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10055"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10055(AdoConn1, "10055")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10056"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10056(AdoConn1, "10056")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10057 has no case and is passed over.
                    Case "10058"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10058(AdoConn1, "10058")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10059"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10059(AdoConn1, "10059")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10060"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10060(AdoConn1, "10060")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10061"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10061(AdoConn1, "10061")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10062"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10062(AdoConn1, "10062")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10063"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10063(AdoConn1, "10063")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10064 has no case, so the loop goes from 10063 to this step through one idle
                    ' iteration.
                    Case "10065"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10065(AdoConn1, "10065")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10066"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10066(AdoConn1, "10066")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10067"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10067(AdoConn1, "10067")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10068"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10068(AdoConn1, "10068")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10069"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10069(AdoConn1, "10069")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10070"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10070(AdoConn1, "10070")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10071"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10071(AdoConn1, "10071")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10072 is missing from the labels, so it is passed over between 10071 and
                    ' this step.
                    Case "10073"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10073(AdoConn1, "10073")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10074"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10074(AdoConn1, "10074")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10075 and 10076 have no case, and both are idle iterations.
                    Case "10077"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10077(AdoConn1, "10077")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10078"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10078(AdoConn1, "10078")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10079 is passed over with nothing done.
                    Case "10080"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10080(AdoConn1, "10080")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10081 is passed over with nothing done.
                    Case "10082"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10082(AdoConn1, "10082")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10083"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10083(AdoConn1, "10083")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10084"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10084(AdoConn1, "10084")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10085"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10085(AdoConn1, "10085")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10086 has no case.
                    Case "10087"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10087(AdoConn1, "10087")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10088 through 10092 have no case, so five idle iterations come before this
                    ' step when the range spans them. From here through 10099 the numbers are
                    ' consecutive again.
                    Case "10093"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10093(AdoConn1, "10093")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10094"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10094(AdoConn1, "10094")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10095"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10095(AdoConn1, "10095")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10096"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10096(AdoConn1, "10096")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10097"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10097(AdoConn1, "10097")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10098"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10098(AdoConn1, "10098")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    Case "10099"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10099(AdoConn1, "10099")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10100 through 10103 have no case. This is the only case that calls
                    ' UpdateDBNo instead of a routine named after its number. It still receives
                    ' "10104" as the text and runs in its own transaction like the others.
                    Case "10104"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, "10104")
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Reaching 10105 ends the loop at once with no work. Any number above 10104 is
                    ' therefore never run here, even when PcnMinNo is larger.
                    Case "10105"
                        ' Leaves the loop without an error, so the outer Catch is not entered and
                        ' the sub returns normally.
                        Exit For
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub

End Module
