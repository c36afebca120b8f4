' Expires loyalty balances and rebuilds a sale's rebate entry in the TBB ledger tables.
' fun_AD_TBB152_UpZero finds TBB152 rows with a positive remainder (C05-C06-C07) due on or before
' a date. It copies them into scratch tables, totals them per customer, writes one TBB153 row per
' expired row and one TBB191 record per customer, and adjusts the customer's points through
' fun_cust_Points_addEdit. It then links TBB153 to the TBB191 id and writes the summed amounts
' back into TBB152.C07. fun_AD_TBB150 deletes a sale's existing TBB150 entry, unless it is already
' used or voided, and inserts a new one when the settings and inputs allow.
Imports System.Text
Partial Module Fun_App8
    ''' <summary>
    ''' Returns True when every step completes; any exception is caught and returns False with
    ''' refmsg filled. Statements on AdoConn1 run directly, while batched StringBuilder text goes
    ''' through Exec_Sql or Exec_SqlMSAC on DB.
    ''' </summary>
    Public Function fun_AD_TBB152_UpZero(ByRef DB As EZTSlogic.ClassDB, by到期日期 As String, ByRef refmsg As String)
        '取該時間(不含)前持有點數 須歸0 並寫入TBB191 
        Dim mySql As String, mySb As New System.Text.StringBuilder
        Dim dt1 As New DataTable, dt2 As New DataTable
        Dim mDBFields As String

        Dim mTBB191ID As String = ""
        Dim mTBB153ID As String = "", mTBB191备注 As String
        refmsg = ""
        Try
            mySb.Clear()
            ' Drops the scratch tables from any earlier run so the SELECT INTO statements below
            ' can create them again.
            mySql = " Drop Table " & Ft_Tb("fun_AD_TBB152_UpZero")
            mySb.AppendLine(mySql)
            mySql = " Drop Table " & Ft_Tb("fun_AD_TBB152_UpZeroSUM")
            mySb.AppendLine(mySql)
            mySql = " Drop Table " & Ft_Tb("fun_AD_TBB153_UpZero_TBB152")
            mySb.AppendLine(mySql)
            Exec_Sql(DB, mySb)

            '先變更過期的持有餘額
            mySql = String.Format(" update TBB152 set C10={0} ", SqlInsert(getDayyyyyMMddHHmmssfff(), False))
            mySql &= " where (C05-C06-C07) > 0 "
            mySql &= String.Format(" and C04 <={0}", SqlInsert(by到期日期, False))
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objCmd.ExecuteNonQuery()
            mySb.Clear()
            ' Copies each expiring row's remaining balance; for example C05=100, C06=30, C07=0
            ' gives Expireds 70. TBB191ID is created from A01 and then blanked by the next
            ' statement, so it stays empty until the customer's TBB191 id is written back.
            mySql = " select a.A01,"
            mySql &= " a.C03 as CustID,"
            mySql &= " (a.C05-a.C06-a.C07) as Expireds,"
            mySql &= " a.A01 as TBB191ID"
            mySql &= String.Format(" into {0} from TBB152 a ", Ft_Tb("fun_AD_TBB152_UpZero"))
            mySql &= " where (a.C05-a.C06-a.C07) > 0 "
            mySql &= String.Format(" and a.C04 <={0}", SqlInsert(by到期日期, False))
            mySql &= " order by a.A01"
            mySb.AppendLine(mySql)

            mySql = String.Format(" Update {0} set TBB191ID='' ", Ft_Tb("fun_AD_TBB152_UpZero"))
            mySb.AppendLine(mySql)

            ' Totals the expired amounts per customer; two rows of 70 and 30 for one customer
            ' become a single row of 100.
            mySql = " select CustID,sum(Expireds) as Expireds"
            mySql &= String.Format(" into {0} from {1} ", Ft_Tb("fun_AD_TBB152_UpZeroSUM"), Ft_Tb("fun_AD_TBB152_UpZero"))
            mySql &= " Group by CustID"
            mySb.AppendLine(mySql)

            Exec_SqlMSAC(DB, mySb)
            mySb.Clear()

            mySql = String.Format(" select * from {0}", Ft_TableTemp("fun_AD_TBB152_UpZero"))
            DB.objCmd.CommandText = mySql
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt1)
            Dim i As Integer
            ' Each expired TBB152 row becomes a TBB153 row with the same A01 and A02 fixed at
            ' 99999; later steps select on that value to find these rows. C02 stays blank until
            ' the TBB191 id is known. mTBB153ID collects each A01, as rendered by SqlInsert,
            ' followed by a comma.
            For i = 0 To dt1.Rows.Count - 1
                mDBFields = "A01,A02,C01,C02,C03,C04,C05,C06,C07,C08"
                mySql = " Insert into TBB153 (" & mDBFields & ") Values ("
                mySql &= String.Format("{0},", SqlInsert(dt1.Rows(i).Item("A01"), False))   'A01
                mySql &= String.Format("{0},", SqlInsert("99999", True))   'A02
                mySql &= String.Format("{0},", SqlInsert("TBB191", False))   'C01 來源資料表
                mySql &= String.Format("{0},", SqlInsert("", False))   'C02 
                mySql &= String.Format("{0},", SqlInsert(by到期日期, False))   'C03
                mySql &= String.Format("{0},", SqlInsert(dt1.Rows(i).Item("Expireds"), True))   'C04 待歸0 點數
                mySql &= String.Format("{0},", SqlInsert("", False))   'C05 已歸0 點數
                mySql &= String.Format("{0},", SqlInsert(dt1.Rows(i).Item("CustID"), False))   'C06 顧客編號
                mySql &= String.Format("{0},", SqlInsert("0", True))   'C07
                mySql &= String.Format("{0})", SqlInsert("0", True))   'C08
                mySb.AppendLine(mySql)
                mTBB153ID &= String.Format("{0},", SqlInsert(dt1.Rows(i).Item("A01"), False))

            Next
            Exec_SqlMSAC(DB, mySb)

            ' Adds the customer's current balance from TBA037.C48, so only customers with a TBA037
            ' row get a TBB191 record.
            mySql = String.Format(" select a.*,b.C48 as Balances from {0} a ", Ft_Tb("fun_AD_TBB152_UpZeroSUM"))
            mySql &= " inner join TBA037 b on a.CustID=b.A01"
            DB.objCmd.CommandText = mySql
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt2)

            Dim SQL As String
            For i = 0 To dt2.Rows.Count - 1
                Dim mTBB191Ex1 As String = CDBL_X(dt2.Rows(i).Item("Expireds")).ToString
                Dim mCustID As String = Trim(dt2.Rows(i).Item("CustID"))
                ' Balance after expiry is stored in C11; a balance of 500 with 100 expiring gives
                ' 400.
                Dim mTBB191Ex2 As String = (CDBL_X(dt2.Rows(i).Item("Balances")) - CDBL_X(dt2.Rows(i).Item("Expireds"))).ToString
                ' The first customer takes its id from NumberMY, and each later one adds 1
                ' numerically, so ids run 1000, 1001, and so on. The id must therefore parse as a
                ' number.
                If i = 0 Then
                    mTBB191ID = NumberMY(AdoConn1, "TBB191", "A01", Cdays, False)
                Else
                    mTBB191ID = Convert.ToString(Convert.ToDouble(mTBB191ID) + 1)
                End If
                '點數紀錄檔 TBB191
                SQL = " insert into TBB191 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) "
                SQL &= " values( "
                SQL &= Sqlinsert(mTBB191ID, False) & ","      'A01 序號
                SQL &= Sqlinsert("A", False) & ","        'A02 。 A.+增加 B.-減少
                SQL &= Sqlinsert(Cdays, False) & ","      'C01 點數增減訊息 
                SQL &= Sqlinsert(Microsoft.VisualBasic.Format(TimeOfDay, "HH:mm"), False)    'C02
                SQL &= String.Format(",{0}", SqlInsert(mCustID, False))   'C03 
                SQL &= String.Format(",{0}", SqlInsert("0", True))   'C04  增加點數
                ' The customer's expired total goes into C05 as the decrease, and C04 as the
                ' increase is 0.
                SQL &= String.Format(",{0}", SqlInsert(mTBB191Ex1, True))   'C05 減少點數
                SQL &= String.Format(",{0}", SqlInsert("", False))   'C06  來源資料表
                SQL &= String.Format(",{0}", SqlInsert("", False))   'C07
                mTBB191备注 = fun_frmAuto.fw("積點到期,到期點數:" & mTBB191Ex1)
                SQL &= String.Format(",{0}", SqlInsert(mTBB191备注, False))   'C08 备注
                SQL &= String.Format(",{0}", SqlInsert("", False))   'C09
                SQL &= String.Format(",{0}", SqlInsert("", False))   'C10
                SQL &= String.Format(",{0}", SqlInsert(mTBB191Ex2, True))   'C11
                SQL &= "," & SqlInsert(Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture), False) 'C12 日期
                SQL &= "," & SqlInsert(Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture), False) 'C13 日期
                SQL &= "," & SqlInsert(PubLoginID, False)  'C14
                SQL &= "," & SqlInsert(PubLoginID, False)  'C15
                SQL &= ")"
                AdoConn1.objCmd.CommandText = SQL
                AdoConn1.objCmd.ExecuteNonQuery()

                '增减顧客點數 
                If Not fun_cust_Points_addEdit(AdoConn1, "TBB191", mTBB191ID, 1, mTBB191备注) Then

                    ' Err.Raise jumps to the Catch, so the caller gets False with the note text in
                    ' refmsg.
                    Err.Description = mTBB191备注
                    Err.Raise(1)
                End If

                '反寫TBB191ID
                mySql = String.Format(" Update {0} ", Ft_TableTemp("fun_AD_TBB152_UpZero"))
                ' Queues a write-back of this customer's TBB191 id to all of the customer's
                ' scratch rows; the batch runs once after the loop.
                mySql &= String.Format(" Set TBB191ID={0}", SqlInsert(mTBB191ID, False))
                mySql &= String.Format(" where CustID={0}", SqlInsert(mCustID, False))
                mySb.AppendLine(mySql)
            Next
            '反寫TBB191ID
            Exec_SqlMSAC(DB, mySb)
            mySb.Clear()

            ' Copies the TBB191 id into TBB153.C02, matching on A01 and only on rows with
            ' A02=99999.
            mySql = Ft_Update_Join("TBB153", Ft_TableTemp("fun_AD_TBB152_UpZero"), "a.C02=b.TBB191ID", "a.A01=b.A01", "a.A02=99999")
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objCmd.ExecuteNonQuery()

            mySb.Clear()
            '回寫 TBB152
            If mTBB153ID.Trim() <> "" Then
                ' Removes the trailing comma so the list can be used in IN(); when no rows
                ' expired, this whole block is skipped.
                mTBB153ID = mTBB153ID.Substring(0, mTBB153ID.Length - 1)
                ' Sums TBB153.C04 per A01 and sets TBB152.C07 to that sum. A row with C05=100,
                ' C06=30, C07=0 gets C07=70, which leaves a remainder of 0.
                mySql = " select A01,sum(C04) as C04 "
                mySql &= String.Format(" into {0} from TBB153 ", Ft_Tb("fun_AD_TBB153_UpZero_TBB152"))
                mySql &= " where A01 in(" & mTBB153ID & ")"
                mySql &= " and A02=99999"
                mySql &= " group by A01"
                mySb.AppendLine(mySql)


                mySql = Ft_Update_Join("TBB152", Ft_Tb("fun_AD_TBB153_UpZero_TBB152"), "a.C07=b.C04", "a.A01=b.A01")
                mySb.AppendLine(mySql)

            End If

            ' Drops the scratch tables at the end of a successful run.
            mySql = " Drop Table " & Ft_TableTemp("fun_AD_TBB152_UpZero")
            mySb.AppendLine(mySql)
            mySql = " Drop Table " & Ft_TableTemp("fun_AD_TBB152_UpZeroSUM")
            mySb.AppendLine(mySql)
            mySql = " Drop Table " & Ft_TableTemp("fun_AD_TBB153_UpZero_TBB152")
            mySb.AppendLine(mySql)
            Exec_SqlMSAC(DB, mySb)
        Catch ex As Exception
            ' Failures from the SQL calls and the raised points failure both arrive here; no
            ' partial work is rolled back in this function.
            refmsg = Err.Description
            Return False
        End Try
        Return True
    End Function
    '立帳
    Public Function fun_AD_TBB150(ByRef DB As EZTSlogic.ClassDB, by銷售單號 As String, by銷售日期 As String, by顧客編號 As String, by立帳金額 As String, leReduction As Boolean)
        Dim mySql As String, mySb As New System.Text.StringBuilder, mDBField As String
        Dim dt1 As New DataTable
        Dim mExpirationDate As String '有效期限
        ' The sale date must be a ten-character string that IsDate accepts, such as yyyy/MM/dd.
        ' There is no Try block, so a raised error goes straight to the caller.
        If by銷售日期.Trim() = "" Then
            Err.Description = "程式錯誤,傳入銷售日期,空。"
            Err.Raise(1)
        ElseIf by銷售日期.Trim().Length <> 10 Then
            Err.Description = "程式錯誤,傳入銷售日期,格式異常。"
            Err.Raise(1)
        ElseIf Not IsDate(by銷售日期) Then
            Err.Description = "程式錯誤,傳入銷售日期,格式異常。"
            Err.Raise(1)
        End If
        ' A non-numeric amount becomes 0, which later skips the insert because the amount must be
        ' greater than 0.
        If Not IsNumeric(by立帳金額) Then by立帳金額 = "0"
        '先刪除已立帳資料
        mySql = " select A01,C06,C07 from TBB150 "
        mySql &= String.Format(" where A01={0} ", SqlInsert(by銷售單號, False))
        mySql &= String.Format(" and C02={0} ", SqlInsert(by銷售單號, False))
        DB.objCmd.CommandText = mySql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            '如果部分已使用或已作廢則不能在異動單據.
            If Convert.ToDouble(dt1.Rows(0).Item("C06")) > 0 Then
                Err.Description = "消費回饋,已被使用,無法異動單據."
                Err.Raise(1)
            End If
            If Convert.ToDouble(dt1.Rows(0).Item("C07")) > 0 Then
                Err.Description = "消費回饋,餘額已過期作廢,無法異動單據."
                Err.Raise(1)
            End If
            mySql = " Delete From TBB150"
            mySql &= String.Format(" where A01={0} ", SqlInsert(by銷售單號, False))
            mySql &= String.Format(" and C02={0} ", SqlInsert(by銷售單號, False))
            DB.objCmd.CommandText = mySql
            DB.objCmd.ExecuteNonQuery()
        End If
        dt1.Clear()
        ' A new entry is written only when PuC713 is "A", a customer is given, leReduction is
        ' False and the amount is positive. Otherwise the old entry is only removed.
        If PuC713 = "A" AndAlso (by顧客編號.Trim() <> "" And Not leReduction And Convert.ToDouble(by立帳金額) > 0) Then

            '有效期限
            If PuC726 = 0 Then
                mExpirationDate = "2999/12/31"
            Else
                mExpirationDate = DateAdd(DateInterval.Month, CDbl(PuC726), CDate(by銷售日期)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            End If

            mDBField = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
            mDBField &= "C11,C12,C13"
            mySql = " Insert into TBB150 (" & mDBField & ") Values ("
            mySql &= String.Format("{0},", SqlInsert(by銷售單號, False))   '銷售單號
            mySql &= String.Format("{0},", SqlInsert(by銷售日期, False))   '銷售日期
            mySql &= String.Format("{0},", SqlInsert(by銷售單號, False))   '參考單號
            mySql &= String.Format("{0},", SqlInsert(by顧客編號, False))   '顧客編號
            mySql &= String.Format("{0},", SqlInsert(mExpirationDate, False)) '有效期限
            mySql &= String.Format("{0},", SqlInsert(by立帳金額, True))    '立帳金額
            ' Used (C06) and voided (C07) start at 0, which is the condition the check above needs
            ' before a later rebuild can delete this entry.
            mySql &= String.Format("{0},", SqlInsert("0", True))           '已使用金額       C06 
            mySql &= String.Format("{0},", SqlInsert("0", True))           '已作廢金額       C07
            mySql &= String.Format("{0},", SqlInsert("0", True))           'C08
            mySql &= String.Format("{0},", SqlInsert("0", True))           'C09
            mySql &= String.Format("{0},", SqlInsert("", False))           'C10
            mySql &= String.Format("{0},", SqlInsert("", False))           'C11
            mySql &= String.Format("{0},", SqlInsert("0", True))           'C12
            mySql &= String.Format("{0})", SqlInsert("0", True))           'C13
            DB.objCmd.CommandText = mySql
            DB.objCmd.ExecuteNonQuery()
        End If
        dt1.Dispose()
        ' Always returns an empty string; failures surface only as raised errors.
        Return ""

    End Function

End Module
