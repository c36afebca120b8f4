' Applies numbered upgrade steps to a database. It walks every integer from one past PcnMinDBNo up
' to PcnMinNo and runs the routine matched to that number. Each matched number runs inside its own
' transaction, opened on DB.Cn and attached to DB.objCmd, and committed before the loop moves on.
' Numbers with a dedicated routine call it, some other numbers call only UpdateDBNo, and unlisted
' numbers are passed over. A failure rolls back the current step, stops the loop and is raised
' again to the caller, so steps committed before it stay applied.
Partial Module fun_Update


    ''' <summary>
    ''' PcnMinDBNo and PcnMinNo must convert with CInt. A value that cannot convert throws before
    ''' any step runs and ends in the outer Catch. This method reads only DB.Cn and DB.objCmd and
    ''' never reassigns DB, so the ByRef changes nothing for the caller here.
    ''' </summary>
    Public Sub SubSqlMinUp_10344(ByRef DB As EZTSlogic.ClassDB)
        ' This outer Try catches two kinds of error: those raised again by a failed step, and
        ' those thrown while working out the loop bounds. Both leave through the Catch at the end
        ' as error number 1.
        Try
            ' The lower bound excludes PcnMinDBNo and the upper bound includes PcnMinNo. For
            ' example, PcnMinDBNo 10380 and PcnMinNo 10384 give i = 10381, 10382, 10383, 10384,
            ' run in ascending order. If PcnMinDBNo is equal to or above PcnMinNo, the body never
            ' runs and nothing is changed.
            For i As Integer = CInt(PcnMinDBNo) + 1 To CInt(PcnMinNo)
                ' Matching is on the decimal text of i, so each Case label must be the number's
                ' exact digits. A number with no Case, such as 10345 or 10346, matches nothing,
                ' opens no transaction, and the loop goes straight on.
                Select Case Convert.ToString(i)
                    ' 10344 is the lowest listed number, so a range starting below it does nothing
                    ' until i reaches 10344.
                    Case "10344"
                        Try
                            ' The transaction is opened just before the step's call and committed
                            ' just after it. Each number is therefore its own unit, and a failure
                            ' in a later number cannot undo this one once it has committed.
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            ' Calls from here through 10399 pass AdoConn1, not DB, along with the
                            ' step number as text, here "10344".
                            Update10344(AdoConn1, Convert.ToString(i))
                            ' Commit is reached only if the call returns without throwing. Only
                            ' then does the loop go on to the next number.
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' Rollback undoes only the transaction opened for this step. Commits
                            ' made in earlier iterations of the loop are not touched.
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            ' Err.Raise throws, which leaves the Select and the For at once, so no
                            ' higher number runs. The outer Catch receives this error.
                            Err.Raise(1)
                        End Try
                    ' 10347 has no numbered routine in this method, and only UpdateDBNo runs for
                    ' it. Since 10345 and 10346 are unlisted, a range of 10344 to 10347 does two
                    ' steps.
                    Case "10347"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            ' UpdateDBNo receives the same text form of i that the numbered
                            ' routines get, here "10347".
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10348 runs its own routine. A range of 10347 to 10348 does only this one
                    ' step, because the lower bound itself is excluded.
                    Case "10348"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10348(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' On failure of Update10348, the work done by UpdateDBNo for 10347 in
                            ' the previous iteration stays committed.
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10349 to 10351 are unlisted. A range of 10348 to 10352 therefore runs 10349
                    ' through 10352, but only 10352 does anything, calling UpdateDBNo with
                    ' "10352".
                    Case "10352"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10353 calls its own routine. It is the first of an alternating run in which
                    ' dedicated routines and UpdateDBNo-only steps follow each other.
                    Case "10353"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10353(AdoConn1, Convert.ToString(i))
                            ' Commit for 10353 happens before 10354 begins, so 10354 starts a
                            ' fresh transaction on DB.Cn.
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10354 only calls UpdateDBNo.
                    Case "10354"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10355 and 10356 are consecutive numbers that each have a routine. They still
                    ' get separate transactions, so a failure in 10356 leaves 10355 committed.
                    Case "10355"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10355(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10356 runs Update10356. It is the last step before the unlisted 10357.
                    Case "10356"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10356(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10357 is unlisted. Running from 10356 to 10358 calls Update10356, skips
                    ' 10357, and then calls UpdateDBNo with "10358".
                    Case "10358"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10359 runs its own routine and is followed by the unlisted numbers 10360 to
                    ' 10365.
                    Case "10359"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10359(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' With PcnMinDBNo 10359 and PcnMinNo 10366, i takes eight values, 10360
                    ' through 10366. Only 10366 matches, and it runs UpdateDBNo in a single
                    ' transaction.
                    Case "10366"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10367 starts nine consecutive numbers, up to 10375, each with a dedicated
                    ' routine and none calling UpdateDBNo.
                    Case "10367"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10367(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' Worked case: PcnMinDBNo 10367 and PcnMinNo 10370 run Update10368,
                    ' Update10369 and Update10370 as three separate commits.
                    Case "10368"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10368(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' If Update10369 throws, its transaction is rolled back, Update10368 stays
                    ' committed and Update10370 never runs in that call.
                    Case "10369"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10369(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10370 runs Update10370 with "10370". It still relies on the transaction set
                    ' on DB.objCmd just above, because the call does not receive DB.
                    Case "10370"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10370(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10371 runs its own routine. The sequence of begin, call, commit and rollback
                    ' on failure is the same here as in every other case.
                    Case "10371"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10371(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10372 runs Update10372.
                    Case "10372"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10372(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10373 runs Update10373. Its commit has to succeed before the loop can reach
                    ' 10374.
                    Case "10373"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10373(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10374 runs Update10374.
                    Case "10374"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10374(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10375 is the last of this consecutive run. 10376 to 10379 match nothing and
                    ' pass without a transaction.
                    Case "10375"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10375(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10380 only calls UpdateDBNo. A range of 10375 to 10380 therefore does one
                    ' step, for 10380.
                    Case "10380"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10381 to 10384 are four consecutive numbers with dedicated routines, each in
                    ' its own transaction.
                    Case "10381"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10381(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10382 runs Update10382.
                    Case "10382"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10382(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10383 runs Update10383.
                    Case "10383"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10383(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10384 runs Update10384.
                    Case "10384"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            ' Update10384 receives AdoConn1 like the other calls in this part of
                            ' the list, so the transaction on DB.objCmd is set but not handed to
                            ' it.
                            Update10384(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10385 only calls UpdateDBNo.
                    Case "10385"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10386 runs its own routine. After it come the unlisted 10387 to 10392.
                    Case "10386"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10386(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' A range of 10386 to 10393 runs 10387 through 10393, and only 10393 does
                    ' anything, calling UpdateDBNo.
                    Case "10393"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10394 through 10397, steps alternate between a dedicated routine and
                    ' UpdateDBNo only.
                    Case "10394"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10394(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10395 only calls UpdateDBNo.
                    Case "10395"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10396 runs Update10396.
                    Case "10396"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10396(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10397 only calls UpdateDBNo.
                    Case "10397"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10398 and 10399 are consecutive numbers with routines, and each is committed
                    ' on its own.
                    Case "10398"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10398(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10399 is the last case whose call passes AdoConn1.
                    Case "10399"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10399(AdoConn1, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' From 10400 on, every call passes DB itself instead of AdoConn1. The called
                    ' routine therefore gets the same object whose objCmd holds the transaction
                    ' opened just above.
                    Case "10400"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            ' UpdateDBNo here takes DB rather than AdoConn1, the same name called
                            ' with a different first argument than in cases up to 10399.
                            UpdateDBNo(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10401 through 10406 are six consecutive numbers with dedicated routines,
                    ' each called with DB.
                    Case "10401"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            ' Because DB is passed, Update10401 can use DB.objCmd, whose
                            ' Transaction was set just above, before this Commit runs.
                            Update10401(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10402 runs Update10402.
                    Case "10402"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10402(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10403 runs Update10403.
                    Case "10403"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10403(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10404 runs Update10404.
                    Case "10404"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10404(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10405 runs Update10405.
                    Case "10405"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10405(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10406 runs Update10406. After it, 10407 is unlisted.
                    Case "10406"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10406(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' A range of 10406 to 10408 does one step here: 10407 matches nothing, then
                    ' 10408 calls UpdateDBNo with DB.
                    Case "10408"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10409 to 10412 each run a dedicated routine with DB and "10409" through
                    ' "10412".
                    Case "10409"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10409(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10410 runs Update10410.
                    Case "10410"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10410(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10411 runs Update10411.
                    Case "10411"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10411(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10412 runs Update10412. After it, 10413 is unlisted.
                    Case "10412"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10412(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10414 only calls UpdateDBNo, with DB.
                    Case "10414"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10415 to 10418 each run a dedicated routine, followed by the unlisted 10419.
                    Case "10415"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10415(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10416 runs Update10416.
                    Case "10416"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10416(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10417 runs Update10417.
                    Case "10417"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10417(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10418 runs Update10418.
                    Case "10418"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            Update10418(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                    ' 10420 is the highest number listed. If PcnMinNo is above 10420, the
                    ' remaining values of i match nothing, so the loop ends after this step with
                    ' no further changes.
                    Case "10420"

                        Try
                            DB.objCmd.Transaction = DB.Cn.BeginTransaction
                            UpdateDBNo(DB, Convert.ToString(i))
                            DB.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            DB.objCmd.Transaction.Rollback()
                            Err.Description = Err.Description
                            Err.Raise(1)
                        End Try
                End Select

            Next
        Catch ex As Exception
            ' This raises once more as error number 1. It covers both a failure raised from a
            ' step's Catch and an error from the loop bounds, and the caller receives either one.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Sub


End Module
