' Brings a database forward from the number already recorded for it to the number the program
' expects, one numbered step at a time. SubSqlMinUp_10221 visits every integer from the stored
' number plus one up to the target. For each number that matches a Case, it opens a transaction on
' DB's connection, calls that step's routine with AdoConn1 and the number as text, then commits.
' Steps run in ascending order, each in its own transaction. A failure rolls back only the current
' step, stops the walk and raises an error to the caller.
Imports System.Data.SqlClient
Imports EZTSlogic
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports Ionic.Zip
Imports System.Data.OleDb
Imports MySharpZip

Partial Module fun_Update

#Region "更新啟動資料庫"

    ''' <summary>
    ''' Applies the pending steps between PcnMinDBNo and PcnMinNo. DB is passed ByRef, but only its
    ''' Cn and objCmd are used here, to begin, commit and roll back each step's transaction.
    ''' </summary>
    Public Sub SubSqlMinUp_10221(ByRef DB As ClassDB)
        ' The outer Try catches anything the loop lets through, including the errors re-raised by
        ' each step's own Catch and a failure to convert PcnMinDBNo, and raises it again so the
        ' caller sees the failure.
        Try
            ' D1 is the inclusive upper bound and D2 the first number still to apply; both are
            ' whole numbers so the loop can step through every number in between.
            Dim D1, D2 As Integer
            ' PcnMinNo is the number the running program expects, and it becomes the last value
            ' the loop visits.
            D1 = PcnMinNo
            ' PcnMinDBNo is the number already recorded for the database, so adding one starts the
            ' walk just past it; for example "10230" gives D2 = 10231. CInt throws if the value is
            ' not numeric, and that lands in the outer Catch before any step runs.
            D2 = CInt(PcnMinDBNo) + 1
            ' Counts upward and includes both ends. With PcnMinDBNo = "10230" and PcnMinNo = 10236
            ' it visits 10231 through 10236. 10231 runs Update10231, 10232 to 10234 match no Case
            ' and do nothing, 10235 runs UpdateDBNo and 10236 runs Update10236. If D2 is greater
            ' than D1, as when the stored number already equals the target, the body never runs.
            For X As Integer = D2 To D1
                ' Matching is on the decimal text of X, so every label is a five-digit string.
                ' Numbers without a label, such as 10226 or anything above 10271, fall through the
                ' Select with no work and no error.
                Select Case CStr(X)
                    ' Lowest step handled here; it runs when the stored number is 10220 or lower
                    ' and the target is at least 10221.
                    Case "10221"
                        Try
                            ' The transaction is begun on DB.Cn and kept on DB.objCmd, so the
                            ' Commit and Rollback below act on that stored transaction. The step
                            ' routine itself is handed AdoConn1 rather than DB.
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            ' The number is passed as text, here "10221", so the routine receives
                            ' the same string the Case matched.
                            Update10221(AdoConn1, CStr(X))
                            ' Committing before the loop moves on makes this step permanent even
                            ' if a later step fails.
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' Undoes the uncommitted work of this step only; steps committed
                            ' earlier in the loop stay in place.
                            DB.objCmd.Transaction.Rollback()
                            ' The Catch has filled the Err object from the exception, and this
                            ' self-assignment leaves its description unchanged before the Raise.
                            Err.Description = Err.Description
                            ' Raising error 1 leaves this step's Try and reaches the outer Catch,
                            ' which ends the loop so no later number is attempted.
                            Err.Raise(1)
                        End Try
                    ' Runs for a database at 10221 or lower whose target is 10222 or more; from
                    ' 10220 to 10222 it follows 10221 as a second, separate commit.
                    Case "10222"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10222(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' A move from 10220 to 10223 makes three separate commits ending here; if this
                    ' one fails, 10221 and 10222 remain committed.
                    Case "10223"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10223(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' A move from 10223 to 10224 runs only this Case, since D2 and D1 are both
                    ' 10224.
                    Case "10224"
                        Try
                            ' Each Case begins a fresh transaction and overwrites the one stored
                            ' on DB.objCmd by the previous step, which was already committed.
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10224(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' No Case exists for 10226, so a database moving from 10225 to 10226 has its
                    ' loop visit one number and do nothing.
                    Case "10225"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10225(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' This number calls UpdateDBNo instead of a numbered routine, still inside its
                    ' own transaction and still given the number as text, "10227".
                    Case "10227"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            ' UpdateDBNo receives X as text, so the same call serves every Case
                            ' that uses it with a different number.
                            UpdateDBNo(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs when the stored number is 10227 or lower and the target reaches 10228;
                    ' 10229 follows directly with no gap.
                    Case "10228"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10228(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10228 to 10229, D2 and D1 are equal and only this Case runs.
                    Case "10229"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10229(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10229 to 10231 the loop runs this Case and then 10231, each committed
                    ' on its own.
                    Case "10230"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10230(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Numbers 10232 to 10234 have no Case, so an update whose target is 10233 ends
                    ' with this step as the last work done.
                    Case "10231"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10231(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Another number routed to UpdateDBNo. A database at 10231 reaching 10235
                    ' visits the three numbers in between without work and then makes this call.
                    Case "10235"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs when the stored number is 10235 or lower; from 10234 it follows the
                    ' 10235 call in the same loop.
                    Case "10236"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10236(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' A target of exactly 10237 makes this the final Case visited, and the loop
                    ' exits after its commit.
                    Case "10237"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10237(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' From 10236 to 10238 the loop runs 10237 then this Case; a failure here
                    ' leaves 10237 committed.
                    Case "10238"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10238(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Runs once per call at most, since X takes each value only once in the loop.
                    Case "10239"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10239(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' A stored number of 10239 with target 10240 gives D2 = D1 = 10240, so only
                    ' this Case runs.
                    Case "10240"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10240(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Runs for a stored number of 10240 or lower once the target reaches 10241.
                    Case "10241"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10241(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10240 to 10242 the loop runs 10241 and then this Case, each in its own
                    ' transaction.
                    Case "10242"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10242(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try


                    ' If this step throws, the rollback undoes only 10243's work; the raised error
                    ' stops 10244 onward from running.
                    Case "10243"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10243(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs for a stored number up to 10243; with target 10244 it is the last step.
                    Case "10244"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10244(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10243 to 10245 the loop runs 10244 and then this Case.
                    Case "10245"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10245(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs once the target is 10246 or higher and the stored number is below it.
                    Case "10246"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10246(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' No Case exists for 10248 or 10249, so a target of 10249 ends with this step
                    ' as the last work done.
                    Case "10247"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10247(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Routed to UpdateDBNo. From 10247 to 10250 the loop visits 10248 and 10249
                    ' with no work and then runs this Case.
                    Case "10250"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Follows 10250 directly; from 10249 to 10251 both run, each committed
                    ' separately.
                    Case "10251"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10251(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs when the stored number is 10251 or lower and the target reaches 10252.
                    Case "10252"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10252(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' From 10252 to 10253, D2 and D1 are both 10253 and only this Case runs.
                    Case "10253"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10253(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs for a stored number up to 10253 whose target reaches 10254.
                    Case "10254"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10254(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' From 10250 to 10255 the loop runs five Cases in turn, 10251 through 10255,
                    ' each with its own commit.
                    Case "10255"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10255(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' A target of exactly 10256 makes this the final Case visited.
                    Case "10256"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10256(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs when the stored number is 10256 or lower and the target is at least
                    ' 10257.
                    Case "10257"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10257(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10257 to 10258 only this Case runs.
                    Case "10258"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10258(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' If this step fails, everything up to 10258 in the same call stays committed.
                    Case "10259"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10259(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Runs for a stored number up to 10259 once the target reaches 10260.
                    Case "10260"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10260(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10259 to 10261 the loop runs 10260 and then this Case.
                    Case "10261"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10261(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Runs when the stored number is 10261 or lower and the target reaches 10262.
                    Case "10262"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10262(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' No Case exists for 10264, so a target of 10264 ends with this step as the
                    ' last work done.
                    Case "10263"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10263(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Routed to UpdateDBNo. From 10263 to 10265 the loop passes 10264 without work
                    ' and then runs this Case.
                    Case "10265"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Sits between two UpdateDBNo numbers; from 10264 to 10267 the loop runs
                    ' 10265, this Case, then 10267.
                    Case "10266"
                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10266(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Routed to UpdateDBNo with "10267"; it runs after 10266 when both are
                    ' pending.
                    Case "10267"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            UpdateDBNo(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Runs when the stored number is 10267 or lower and the target reaches 10268.
                    Case "10268"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10268(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10268 to 10269 only this Case runs.
                    Case "10269"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10269(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' From 10267 to 10270 the loop runs 10268, 10269 and this Case, stopping at
                    ' the first one that fails.
                    Case "10270"


                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10270(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                    ' Highest label in the Select. A target above 10271 still loops past it, but
                    ' those later numbers match nothing.
                    Case "10271"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction()
                            Update10271(AdoConn1, CStr(X))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try

                End Select

            Next X
        Catch ex As Exception
            ' Reached from any step's re-raised error or from a failure before the loop. The
            ' description set when the error was first caught is kept here too before raising
            ' error 1 again.
            Err.Description = Err.Description
            ' Because of this Raise, the Sub does not return normally after a failed step; the
            ' caller must handle the error, and the steps committed before it remain applied.
            Err.Raise(1)
        End Try
    End Sub

#End Region

End Module
