' Updates customer balances and builds due-date reminder lists from the bill table TBB152 and the
' customer table TBA037. fun_cust_Points_addEdit applies or reverses one document's C48 adjustment
' on its linked TBA037 rows through the shared command DB.objCmd. The two list functions stage
' their results in working tables named by Ft_Tb, and then fill the caller's DataTable from them.
' They drop these tables before use and again in Finally. All three functions report failure by
' returning False with a message in their ByRef string rather than throwing.
Partial Module Fun_App8


    ''' <summary>
    ''' Applies or reverses one document's effect on TBA037.C48 for the customer each document row
    ''' points at. With int_正負 = 1, TBB009/TBB009R add b.C55 and subtract b.C70, keyed by b.C04;
    ''' TBB191 adds b.C04 and subtracts b.C05, keyed by b.C03. With -1 the signs flip, so a call
    ''' with 1 followed by one with -1 restores C48.
    ''' </summary>
    Public Function fun_cust_Points_addEdit(ByRef DB As EZTSlogic.ClassDB, ByVal s_單據碼 As String, _
                   ByVal s_單號 As String, ByVal int_正負 As Short, ByRef referrmsg As String) As Boolean
        Dim oSql As String = ""
        Dim sign2 As Short = -1
        Dim sign As Short = 1
        referrmsg = ""
        Try
            ' sign becomes int_正負 and sign2 becomes its negation; for example, int_正負 = -1 gives
            ' sign -1 and sign2 1.
            sign = sign * int_正負
            sign2 = sign2 * int_正負

            ' Both sides are upper-cased, so the code match ignores case; a Nothing code throws
            ' here and lands in the Catch.
            Select Case s_單據碼.ToUpper
                Case "TBB009".ToUpper, "TBB009R".ToUpper
                    ' Stamps C60 with the current time on each linked customer before the balance
                    ' update. Rows with a blank C04 are skipped, and quotes in the document number
                    ' are doubled so it stays a valid SQL literal.
                    oSql = Ft_Update_Join("TBA037", s_單據碼, String.Format("a.C60={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False)), "a.A01=b.C04", "b.C04<>'' and b.A01='" & Replace(s_單號, "'", "''") & "'")
                    DB.objCmd.CommandText = oSql
                    DB.objCmd.ExecuteNonQuery()

                    ' Example: with int_正負 = 1, b.C55 = 100 and b.C70 = 30, C48 rises by 70; with
                    ' -1 it falls by 70.
                    oSql = Ft_Update_Join("TBA037", s_單據碼, _
                           "a.C48=a.C48+(" & CInt(sign) & "*b.C55)+(" & CInt(sign2) & "*b.C70)", "a.A01=b.C04", "b.C04<>'' and b.A01='" & Replace(s_單號, "'", "''") & "'")
                    DB.objCmd.CommandText = oSql
                    DB.objCmd.ExecuteNonQuery()
                Case "TBB191".ToUpper
                    oSql = Ft_Update_Join("TBA037", s_單據碼, String.Format("a.C60={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False)), "a.A01=b.C03", "b.C03<>'' and b.A01='" & Replace(s_單號, "'", "''") & "'")
                    DB.objCmd.CommandText = oSql
                    DB.objCmd.ExecuteNonQuery()

                    oSql = Ft_Update_Join("TBA037", s_單據碼, _
                           "a.C48=a.C48+(" & CInt(sign) & "*b.C04)+(" & CInt(sign2) & "*b.C05)", "a.A01=b.C03", "b.C03<>'' and b.A01='" & Replace(s_單號, "'", "''") & "'")
                    DB.objCmd.CommandText = oSql
                    DB.objCmd.ExecuteNonQuery()
                ' Unknown codes are raised through Err, so the Catch returns this message.
                Case Else
                    Err.Description = "工程師!!參數錯誤!!" : Err.Raise(1)
            End Select

        Catch ex As Exception
            ' Err.Description carries either the message set above or the one from the caught
            ' exception.
            referrmsg = Err.Description : Return False
        End Try
        Return True
    End Function

    '掃描 廠商帳單，遇有到期時，用E-Mail 通知。
    Public Function fun_AD_TBB152_ListOut(ByRef DB As EZTSlogic.ClassDB, ByRef bydtMail As DataTable, ByRef byErrMsg As String) As Boolean
        ' Builds the reminder list for up to two day counts, PuC805 and PuC806, counted forward
        ' from Cdays. A customer qualifies when one of its TBB152 bills with an outstanding amount
        ' (C05-C06-C07 > 0) falls due exactly on that day. Its A04 is then the outstanding total
        ' of all its bills due on or before that day. Example: with PuC805 = 3, a bill due in
        ' three days with 100 outstanding plus an older one with 50 gives A04 = 150.
        Dim oSql As String, sSQty As String
        Dim oSql_1 As String = "", oSql_2 As String, iCloseDay As String
        Dim int到期通知天數2 As String
        Dim bytRetBln As Boolean = False

        '任一一組:到期通知天數)
        If CDBL_X(PuC805) = 0 And CDBL_X(PuC806) = 0 Then : byErrMsg = fw("無須通知。") : Return False : End If
        ' Equal counts would target the same day twice, so the second is set to "0". This writes
        ' to the shared PuC806 itself, so later code sees the change.
        If CDBL_X(PuC805) = CDBL_X(PuC806) Then PuC806 = "0"

        sSQty = PuC805 : int到期通知天數2 = PuC806
        ' When only the second count is set, it moves into the first slot and the empty string
        ' turns the second pass off. Any other value, including "0", leaves the second pass on.
        If CDBL_X(PuC805) = 0 Then sSQty = PuC806 : int到期通知天數2 = ""

        byErrMsg = ""
        bydtMail.Clear()
        ' SELECT INTO below creates these tables and fails if they already exist, so leftovers are
        ' dropped first.
        Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("fun_AD_TBB152_ListOut"), 0, False, "")
        Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("fun_AD_TBB152_ListOutGroup"), 0, False, "")
        Try
            '---到期通知天數---
            iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(sSQty), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            '1.有產生未沖贖的'
            oSql = "select C03 as CustomerID"
            oSql &= String.Format(" into {0} from TBB152 ", Ft_Tb("fun_AD_TBB152_ListOut"))
            oSql &= " where (C05-C06-C07) > 0 "
            ' The exact-date match picks only customers with a bill falling due on the target day
            ' itself, not earlier.
            oSql &= String.Format(" and C04 ={0}", SqlInsert(iCloseDay, False))
            oSql &= " Group by C03 "
            DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()
            '2.上面己產生，找出廠商'
            iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(sSQty), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            oSql_2 = "(select a.C03 as CustomerID,sum(a.C05-a.C06-a.C07) as Expireds,'" & iCloseDay & "' as CloseDay"
            oSql_2 &= String.Format(" from TBB152 a inner join {0} b on a.C03=b.CustomerID", Ft_Tb("fun_AD_TBB152_ListOut"))
            oSql_2 &= " where (a.C05-a.C06-a.C07) > 0 "
            ' Unlike the trigger, the total covers every outstanding bill due by the target day,
            ' overdue ones included.
            oSql_2 &= String.Format(" and a.C04 <={0}", SqlInsert(iCloseDay, False))
            oSql_2 &= " Group by a.C03)"
            oSql = "Select "
            oSql &= " b.A01 as A01,"
            oSql &= " b.C02 as A02, "
            oSql &= " b.C14 as A03,"
            oSql &= " a.Expireds as A04,"
            oSql &= " 0 as A05,"
            ' A06 is the expression Ft_IIF builds from a blank-C08 test, with C09 and C08 as its
            ' two branches.
            oSql &= Ft_IIF("rtrim(C08)=''", "C09", "C08") & "  as A06,"
            oSql &= " a.CloseDay as A07"
            oSql &= String.Format(" into " & Ft_Tb("fun_AD_TBB152_ListOutGroup") & " from {0} a ", oSql_2)
            oSql &= " inner join TBA037 b on a.CustomerID=b.A01 "
            ' Customers with none of C14, C08 or C09 filled are left out of the list.
            oSql &= " where (b.C14<>'' or b.C08<>'' or b.C09<>''  )"
            DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()

            '第二組天數
            If int到期通知天數2.Trim <> "" Then
                ' The first pass's customer table is dropped so SELECT INTO can recreate it. The
                ' group table is kept and appended to with INSERT below.
                Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("fun_AD_TBB152_ListOut"), 0, False, "")
                '---到期通知天數---
                iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(int到期通知天數2), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                oSql = " select C03 as CustomerID"
                oSql &= String.Format(" into {0} from TBB152 ", Ft_Tb("fun_AD_TBB152_ListOut"))
                oSql &= " where (C05-C06-C07) > 0 "
                oSql &= String.Format(" and C04 ={0}", SqlInsert(iCloseDay, False))
                oSql &= " Group by C03 "
                DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()
                '2.上面己產生，找出廠商'
                iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(int到期通知天數2), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                oSql_1 = "(select a.C03 as CustomerID,sum(a.C05-a.C06-a.C07) as Expireds,'" & iCloseDay & "' as CloseDay"
                oSql_1 &= String.Format(" from TBB152 a inner join {0} b on a.C03=b.CustomerID", Ft_Tb("fun_AD_TBB152_ListOut"))
                oSql_1 &= " where (a.C05-a.C06-a.C07) > 0 "
                oSql_1 &= String.Format(" and a.C04 <={0}", SqlInsert(iCloseDay, False))
                oSql_1 &= " Group by a.C03)"

                oSql = " insert into  " & Ft_Tb("fun_AD_TBB152_ListOutGroup")
                oSql &= " Select "
                oSql &= " b.A01 as A01,"
                oSql &= " b.C02 as A02, "
                oSql &= " b.C14 as A03,"
                oSql &= " a.Expireds as A04,"
                oSql &= " 0 as A05,"
                oSql &= Ft_IIF("rtrim(C08)=''", "C09", "C08") & "  as A06,"
                oSql &= " a.CloseDay as A07"
                oSql &= String.Format(" from {0} a ", oSql_1)
                oSql &= " inner join TBA037 b on a.CustomerID=b.A01 "
                oSql &= " where (b.C14<>'' or b.C08<>'' or b.C09<>''  )"
                DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()
            End If

            ' A customer matched by both passes has two rows here. Grouping keeps the larger total
            ' and the earlier close day, and these may come from different passes.
            oSql = " Select A01,A02,A03,max(A04) as A04,A05,A06,min(A07) as A07 from " & Ft_Tb("fun_AD_TBB152_ListOutGroup")
            oSql &= " Group by A01,A02,A03,A05,A06"
            oSql &= " order by 1"
            DB.objCmd.CommandText = oSql
            DB.objAdapt.SelectCommand = DB.objCmd : DB.objAdapt.Fill(bydtMail)
            ' An empty list is raised as an error, so the caller gets False with this message.
            If bydtMail.Rows.Count <= 0 Then Err.Description = "無任何資料。" : Err.Raise(1)

            bytRetBln = True
        Catch ex As Exception
            ' GoTo leaves from inside the Catch, but the Finally drops still run before control
            ' reaches gENDS.
            byErrMsg = Err.Description : bytRetBln = False : GoTo gENDS
        Finally
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("fun_AD_TBB152_ListOut"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("fun_AD_TBB152_ListOutGroup"), 0, False, "")
        End Try
gENDS:
        Return bytRetBln
    End Function

    ''' <summary>
    ''' Single-count variant that takes the day count as a parameter and ignores PuC805/PuC806.
    ''' Unlike fun_AD_TBB152_ListOut, its total counts only bills due exactly on the target day, so
    ''' in the earlier example A04 would be 100, not 150. A zero count returns False with no work,
    ''' and a negative count targets a past day.
    ''' </summary>
    Public Function fun_AD_TBB152_ListOut_One(ByRef DB As EZTSlogic.ClassDB, ByVal int到期通知天數 As Short, ByRef bydtMail As DataTable, ByRef byErrMsg As String) As Boolean
        Dim oSql As String, sSQty As String
        Dim oSql_2 As String, iCloseDay As String
        Dim bytRetBln As Boolean = False

        If int到期通知天數 = 0 Then : byErrMsg = fw("無須通知。") : Return False : End If
        sSQty = int到期通知天數.ToString

        byErrMsg = ""
        bydtMail.Clear()
        Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("fun_AD_TBB152_ListOut"), 0, False, "")
        Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("fun_AD_TBB152_ListOutGroup"), 0, False, "")
        Try
            '---到期通知天數---
            iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(sSQty), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            '1.有產生未沖贖的'
            oSql = "select C03 as CustomerID"
            oSql &= String.Format(" into {0} from TBB152 ", Ft_Tb("fun_AD_TBB152_ListOut"))
            oSql &= " where (C05-C06-C07) > 0 "
            oSql &= String.Format(" and C04 ={0}", SqlInsert(iCloseDay, False))
            oSql &= " Group by C03 "
            DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()
            '2.上面己產生，找出廠商'
            iCloseDay = DateAdd(DateInterval.Day, Convert.ToDouble(sSQty), Cdays).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            oSql_2 = "(select a.C03 as CustomerID,sum(a.C05-a.C06-a.C07) as Expireds,'" & iCloseDay & "' as CloseDay"
            oSql_2 &= String.Format(" from TBB152 a inner join {0} b on a.C03=b.CustomerID", Ft_Tb("fun_AD_TBB152_ListOut"))
            oSql_2 &= " where (a.C05-a.C06-a.C07) > 0 "
            ' Equality here, rather than <=, is what limits the total to the target day's bills.
            oSql_2 &= String.Format(" and a.C04 ={0}", SqlInsert(iCloseDay, False))
            oSql_2 &= " Group by a.C03)"
            oSql = "Select "
            oSql &= " b.A01 as A01,"
            oSql &= " b.C02 as A02, "
            oSql &= " b.C14 as A03,"
            oSql &= " a.Expireds as A04,"
            oSql &= " 0 as A05,"
            oSql &= Ft_IIF("rtrim(C08)=''", "C09", "C08") & "  as A06,"
            oSql &= " a.CloseDay as A07"
            oSql &= String.Format(" into " & Ft_Tb("fun_AD_TBB152_ListOutGroup") & " from {0} a ", oSql_2)
            oSql &= " inner join TBA037 b on a.CustomerID=b.A01 "
            oSql &= " where (b.C14<>'' or b.C08<>'' or b.C09<>''  )"
            DB.objCmd.CommandText = oSql : DB.objCmd.ExecuteNonQuery()

            ' With only one pass, min(A04) matters only where grouping merges rows.
            oSql = " Select A01,A02,A03,min(A04) as A04,A05,A06,min(A07) as A07 from " & Ft_Tb("fun_AD_TBB152_ListOutGroup")
            oSql &= " Group by A01,A02,A03,A05,A06"
            oSql &= " order by 1"
            DB.objCmd.CommandText = oSql
            DB.objAdapt.SelectCommand = DB.objCmd : DB.objAdapt.Fill(bydtMail)
            If bydtMail.Rows.Count <= 0 Then Err.Description = "無任何資料。" : Err.Raise(1)

            bytRetBln = True
        Catch ex As Exception
            byErrMsg = Err.Description : bytRetBln = False : GoTo gENDS
        Finally
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("fun_AD_TBB152_ListOut"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("fun_AD_TBB152_ListOutGroup"), 0, False, "")
        End Try
gENDS:
        Return bytRetBln
    End Function

End Module
