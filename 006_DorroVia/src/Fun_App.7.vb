' Validates and applies pairing-discount rules stored in TBA011PrX/TBA011PrTyX against two item
' tables, mydt2 (quantity in C22) and mydt3 (quantity in C02). comp_ck_comp runs comp_ck_comp1,
' comp_ck_comp2 and comp_ck_comp3 in that order, with tb1 and tb2 passed between the steps.
' comp_start is gated by PuC29, Pub_compro_use and PuC113. It then checks quantities, optionally
' undoes earlier pairing discounts, and runs comp_set1, comp_set2, comp_add_set1, comp_set3 and
' comp_set5 in order, sharing the comp table. Each database step builds a temp table with SELECT
' INTO, reads from it and drops it inside one transaction.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Web
Partial Module Fun_App

    ''' <summary>
    ''' When False, comp_start returns False with an empty msgx before touching any table.
    ''' </summary>
    Public Pub_compro_use As Boolean

    ''' <summary>
    ''' Finds every other rule (A01 different from nowA01) that shares a D item with tb1's D rows or
    ''' a B item with tb1's other rows. It fills tb2 with all rows of those rules. It returns False
    ''' with the error text in msgx on any exception.
    ''' </summary>
    Public Function comp_ck_comp2(ByRef DB As EZTSlogic.ClassDB, ByRef tb1 As DataTable, ByRef tb2 As DataTable, ByVal nowA01 As String, ByRef msgx As String) As Boolean
        Dim prono As String = ""    '成品
        Dim prono2 As String = ""   '材料
        Dim MysqlString As String = ""
        Dim i As Integer = 0

        Try
            If tb1.Rows.Count <> 0 Then
                For i = 0 To tb1.Rows.Count - 1
                    If tb1.Rows(i).Item("A03").ToString.Trim = "D" Then
                        ' Builds a quoted SQL IN list, doubling single quotes; D rows go to prono
                        ' and every other A03 value goes to prono2.
                        prono = prono & "'" & Replace(tb1.Rows(i).Item("A02").ToString.Trim, "'", "''") & "',"
                    Else
                        prono2 = prono2 & "'" & Replace(tb1.Rows(i).Item("A02").ToString.Trim, "'", "''") & "',"
                    End If
                Next
                ' Drops the trailing comma, so A02 values X and Y give 'X','Y'. An empty list
                ' becomes '' so the IN clause stays valid SQL.
                If prono = "" Then
                    prono = "''"
                Else
                    prono = Left(prono, Len(prono) - 1)
                End If
                If prono2 = "" Then
                    prono2 = "''"
                Else
                    prono2 = Left(prono2, Len(prono2) - 1)
                End If
            Else
                prono = "''"
                prono2 = "''"
            End If

            ' The temp table creation, the read and the drop share this transaction, which is
            ' committed at the end or rolled back in the catch.
            DB.objCmd.Transaction = DB.Cn.BeginTransaction()

            MysqlString = "select distinct a1.A01 into " & Ft_TableTemp("t1") & " from ( " & _
                        "select distinct a.A01 " & _
                        " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01" & _
                        " where b.A03= 'D' and b.A02 in (" & prono & ") and b.A01 <>'" & Replace(nowA01, "'", "''") & "' " & _
                        "union select distinct a.A01 " & _
                        " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01" & _
                        " where b.A03= 'B' and b.A02 in (" & prono2 & ") and b.A01 <>'" & Replace(nowA01, "'", "''") & "'  ) as a1"
            Exec_Sql(DB, MysqlString)

            ' Returns every row of the matched rules, with CK preset to 'N' and sorted by rule,
            ' type and item for the comparison step.
            MysqlString = "select b.A01,b.A02,b.A03,'N' as CK from TBA011PrX b where b.A01 in (select A01 from " & Ft_TableTemp("t1") & ") order by b.A01,b.A03,b.A02"
            Fun_GetData(DB, MysqlString, tb2)

            MysqlString = " Drop Table " & Ft_TableTemp("t1") & ""

            Exec_Sql(DB, MysqlString)
            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            msgx = Err.Description

            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns False with a message when mydt2 is empty. Otherwise each step reports failure
    ''' through msgx, and the first failure stops the chain.
    ''' </summary>
    Public Function comp_ck_comp(ByRef DB As EZTSlogic.ClassDB, ByRef mydt2 As DataTable, ByVal nowA01 As String, ByRef msgx As String) As Boolean
        If mydt2.Rows.Count = 0 Then
            msgx = "目前無任何商品或服務"
            Return False
        End If

        clstable(mydt2, "C01")

        Dim tb1 As New DataTable
        tb1.Columns.Add("A01", GetType(String))
        tb1.Columns.Add("A02", GetType(String))
        tb1.Columns.Add("A03", GetType(String))
        tb1.Columns.Add("CK", GetType(String))

        Dim tb2 As New DataTable
        tb2.Columns.Add("A01", GetType(String))
        tb2.Columns.Add("A02", GetType(String))
        tb2.Columns.Add("A03", GetType(String))
        tb2.Columns.Add("CK", GetType(String))

        Try
            ' Err.Description is set before Err.Raise so that the catch block can copy the step's
            ' message back into msgx.
            If (comp_ck_comp1(mydt2, tb1, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            If (comp_ck_comp2(DB, tb1, tb2, nowA01, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            If (comp_ck_comp3(tb1, tb2, nowA01, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns False with an empty msgx when the feature is switched off. re_msg is set True only
    ''' for the two quantity errors, which tells the caller to show msgx. bydec匯率 is passed to
    ''' comp_set1 and comp_set3 for rate conversion.
    ''' </summary>
    Public Function comp_start(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef DB As EZTSlogic.ClassDB, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByRef ComboC05 As ComboBox, ByVal ItemColImage As Integer, ByRef msgx As String, ByVal By倉庫代號 As String, Optional ByVal resetps As Boolean = False, Optional ByVal ps1 As Boolean = True, Optional ByRef re_msg As Boolean = False, Optional ByVal bydec匯率 As Decimal = 1) As Boolean
        If PuC29 <> "Y" Then
            msgx = ""
            Return False
        End If
        If Pub_compro_use = False Then
            msgx = ""
            Return False
        End If
        If PuC113 <> "A" Then
            msgx = ""
            Return False
        End If

        Try
            '2020/02/14 數量要扣掉的商品 要檢查是否有數量小數點
            If comp_set0(mydt2, mydt3) = False Then

                ' comp_set0 failed because some quantity is not a whole number, for example 2.5,
                ' where CDbl gives 2.5 but CInt gives 2.
                msgx = fw("服務或商品數量有小數點,無法執行")
                re_msg = True
                Return False
            End If

            ' Any single row whose quantity is over 15 stops automatic pairing; the message
            ' directs the user to the manual button instead.
            If comp_set00(mydt2, mydt3) = False Then
                msgx = fw("商品或服務數量超過15") & strNewLine2 &
                    fw("無法自動計算") & pub_配對折扣 & strNewLine2 &
                    fw("請使用上方功能列【") & pub_配對折扣 & fw("】按鈕，手動代入") & pub_配對折扣 & "。"
                re_msg = True
                Return False
            End If

            '先清除多餘, 空白的資料
            end_edit_mydt(mydt2, mydt3)

            ' With resetps, discounts written by an earlier pairing run are undone first, so
            ' comp_set1 sees those rows as unpaired again.
            If resetps Then
                If comp_set0_1(mydt2, mydt3) = False Then
                    msgx = fw("初始化錯誤")
                    Return False
                End If
            End If

            Dim comp As New DataTable

            ' comp_set1 loads the candidate rules into comp, which comp_set3 and comp_set5 then
            ' read.
            If (comp_set1(mydt2, mydt3, comp, DB, msgx, bydec匯率)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            If (comp_set2(mydt2, mydt3, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            ' prono is handed to comp_set3 with columns prono1 and times1, then cleared and
            ' disposed once the chain finishes.
            Dim prono As New DataTable
            prono.Columns.Add("prono1", GetType(String))
            prono.Columns.Add("times1", GetType(String))

            If (comp_add_set1(mydt2, mydt3, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            If (comp_set3(mydt2, mydt3, comp, prono, msgx, ComboC05, DataGridView1, DataGridView2, ItemColImage, By倉庫代號, bydec匯率)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            If (comp_set5(mydt2, mydt3, comp, msgx)) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If

            prono.Rows.Clear()
            prono.Dispose()

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Restores rows marked by pairing: the marker text is in C11 (mydt3) or C18 (mydt2), with a
    ''' non-empty C12/C19. Each such row gets its default price back and its total recomputed, for
    ''' example DefAmt 50 times quantity 3 gives 150. Its percentage is set to "100", C16/C23 to 0
    ''' and both markers are cleared. In mydt3, rows with a non-empty C17 are left untouched.
    ''' </summary>
    Private Function comp_set0_1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        Dim tempbo1 As Boolean = True
        Try
            For i = 0 To mydt3.Rows().Count - 1
                If InStr_fw(mydt3.Rows(i).Item("C11").ToString, pub_配對折扣) <> 0 And mydt3.Rows(i).Item("C12").ToString.Trim <> "" _
                    And mydt3.Rows(i).Item("C17").ToString.Trim = "" Then
                    mydt3.Rows(i).Item("C03") = mydt3.Rows(i).Item("DefAmt")
                    mydt3.Rows(i).Item("C04") = Convert.ToDouble(mydt3.Rows(i).Item("C03")) * Convert.ToDouble(mydt3.Rows(i).Item("C02"))
                    mydt3.Rows(i).Item("C06") = "100"
                    mydt3.Rows(i).Item("C16") = 0
                    mydt3.Rows(i).Item("C12") = ""
                    mydt3.Rows(i).Item("C11") = ""
                End If
            Next
            For i = 0 To mydt2.Rows().Count - 1
                If InStr_fw(mydt2.Rows(i).Item("C18").ToString, pub_配對折扣) <> 0 And mydt2.Rows(i).Item("C19") <> "" Then
                    mydt2.Rows(i).Item("C02") = mydt2.Rows(i).Item("DefAmt")
                    mydt2.Rows(i).Item("C03") = Convert.ToDouble(mydt2.Rows(i).Item("C02")) * Convert.ToDouble(mydt2.Rows(i).Item("C22"))
                    mydt2.Rows(i).Item("C07") = "100"
                    mydt2.Rows(i).Item("C23") = 0
                    mydt2.Rows(i).Item("C19") = ""
                    mydt2.Rows(i).Item("C18") = ""
                End If
            Next

            tempbo1 = True
        Catch ex As Exception
            tempbo1 = False
        End Try
        Return tempbo1
    End Function

    ''' <summary>
    ''' Returns False as soon as any quantity exceeds 15. Two empty tables give True.
    ''' </summary>
    Private Function comp_set00(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        Dim tempbo1 As Boolean = True

        For i = 0 To mydt3.Rows().Count - 1
            If CDbl(mydt3.Rows(i).Item("C02")) <= 15 Then
                tempbo1 = True
            Else
                tempbo1 = False
                Return tempbo1
            End If
        Next

        For i = 0 To mydt2.Rows().Count - 1
            If CDbl(mydt2.Rows(i).Item("C22")) <= 15 Then
                tempbo1 = True
            Else
                tempbo1 = False
                Return tempbo1
            End If
        Next

        Return tempbo1
    End Function

    ''' <summary>
    ''' Returns False at the first quantity that is not a whole number, checking mydt3 before mydt2.
    ''' </summary>
    Private Function comp_set0(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable) As Boolean
        Dim i As Integer
        Dim tempbo1 As Boolean = True

        For i = 0 To mydt3.Rows().Count - 1
            If CDbl(mydt3.Rows(i).Item("C02")) = CInt(mydt3.Rows(i).Item("C02")) Then
                tempbo1 = True
            Else
                tempbo1 = False
                Return tempbo1
            End If
        Next

        For i = 0 To mydt2.Rows().Count - 1
            If CDbl(mydt2.Rows(i).Item("C22")) = CInt(mydt2.Rows(i).Item("C22")) Then
                tempbo1 = True
            Else
                tempbo1 = False
                Return tempbo1
            End If
        Next

        Return tempbo1
    End Function

    ''' <summary>
    ''' Same temp-table lookup as comp_ck_comp2, but the item lists come from the unmarked rows of
    ''' mydt2 and mydt3 and no rule is excluded. The matched rules are returned in comptb with the
    ''' extra columns bingo1, bingo2 and name.
    ''' </summary>
    Function comp_set1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comptb As DataTable, ByRef DB As EZTSlogic.ClassDB, ByRef msgx As String, ByVal bydec匯率 As Decimal) As Boolean
        Dim prono As String = ""    '成品
        Dim prono2 As String = ""   '材料
        Dim MysqlString As String = ""
        Dim i As Integer = 0

        Try
            '取出成品
            If mydt2.Rows.Count <> 0 Then
                For i = 0 To mydt2.Rows.Count - 1
                    ' Only mydt2 rows with C19, C18 and C15 all empty are matched against D-type
                    ' rule rows; unlike comp_ck_comp2, C01 is not trimmed.
                    If (mydt2.Rows(i).Item("C19").ToString.Trim = "") And _
                        (mydt2.Rows(i).Item("C18").ToString.Trim = "") And _
                        (mydt2.Rows(i).Item("C15").ToString.Trim = "") Then
                        prono = prono & "'" & Replace(mydt2.Rows(i).Item("C01").ToString(), "'", "''") & "',"
                    End If
                Next
                If prono = "" Then
                    prono = "''"
                Else
                    prono = Left(prono, Len(prono) - 1)
                End If
            Else
                prono = "''"
            End If

            If mydt3.Rows.Count <> 0 Then
                For i = 0 To mydt3.Rows.Count - 1
                    ' mydt3 rows qualify only when C17, C12, C11 and C10 are all empty; their C01
                    ' values are matched against B-type rule rows.
                    If (mydt3.Rows(i).Item("C17").ToString.Trim = "") And _
                        (mydt3.Rows(i).Item("C12").ToString.Trim = "") And _
                        (mydt3.Rows(i).Item("C11").ToString.Trim = "") And _
                        (mydt3.Rows(i).Item("C10").ToString.Trim = "") Then
                        prono2 = prono2 & "'" & Replace(mydt3.Rows(i).Item("C01").ToString, "'", "''") & "',"
                    End If
                Next
                If prono2 = "" Then
                    prono2 = "''"
                Else
                    prono2 = Left(prono2, Len(prono2) - 1)
                End If
            Else
                prono2 = "''"
            End If

            DB.objCmd.Transaction = DB.Cn.BeginTransaction()

            MysqlString = "select distinct a1.A01 into " & Ft_TableTemp("t1") & " from ( " & _
                        "select distinct a.A01 " & _
                        " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01" & _
                        " where b.A03= 'D' and b.A02 in (" & prono & ") " & _
                        "union select distinct a.A01 " & _
                        " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01" & _
                        " where b.A03= 'B' and b.A02 in (" & prono2 & ")  ) as a1"
            Exec_Sql(DB, MysqlString)

            ' b.* keeps every TBA011PrX column. bingo1 starts at 0, bingo2 at 'N', and name comes
            ' from TBA011PrTyX.C01.
            MysqlString = "select b.*, "

            MysqlString += Ft_Cdbl("0") & " as bingo1,"
            MysqlString += "'N' as bingo2,"
            MysqlString += "a.C01 as name "
            MysqlString += " from TBA011PrTyX a inner join TBA011PrX b on a.A01 = b.A01"
            MysqlString += " where b.A01 in (select A01 from " & Ft_TableTemp("t1") & ")"
            ' Cleared first, so that calling this again does not append to the earlier rows.
            comptb.Clear()
            If Fun_GetData(DB, MysqlString, comptb) Then
                For i = 0 To comptb.Rows.Count - 1
                    ' For B rows, C01 is divided by the rate and rounded with RoundS to PuC748
                    ' digits, for example 300 at rate 30 gives 10. At rate 1 the value is
                    ' unchanged.
                    If comptb.Rows(i).Item("C03").ToString.Trim = "B" Then
                        If bydec匯率 <> 1 Then
                            comptb.Rows(i).Item("C01") = RoundS((comptb.Rows(i).Item("C01") / bydec匯率), PuC748)
                        End If
                    End If
                Next
            End If


            ' The temp table is dropped before commit, so the next call can create the same name
            ' again.
            MysqlString = " Drop Table " & Ft_TableTemp("t1") & ""

            Exec_Sql(DB, MysqlString)
            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            msgx = Err.Description

            Return False
        End Try

        Return True
    End Function

End Module
