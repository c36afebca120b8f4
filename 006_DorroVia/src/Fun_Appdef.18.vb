' Aggregates business and payment figures over a date-time window into two working tables, then
' reads them back as three DataTables and a cash total for the caller. Every query filters rows by
' comparing a concatenated date-plus-time key against the window bounds, and by a warehouse column
' when an ID is given. Statements are collected in a StringBuilder and executed in four batches,
' so each working table is created by SELECT INTO before rows are inserted into it. Flags PuC26,
' PuC22, PuC140_BOOL and PuC141_BOOL decide which optional rows are added. Both working tables are
' dropped before building and again in Finally.
Partial Module Fun_Appdef

    ''' <summary>
    ''' Returns True with sdt_營業 holding business lines, sdt_現金 holding rows coded '00001', sdt_不是現金
    ''' holding every other payment row, and ref現金 holding the summed '00001' amount. On any failure
    ''' it returns False with the error text in referrMessage. The three tables are cleared first,
    ''' so the caller must pass non-Nothing tables; a Nothing table throws, and the Catch then
    ''' reports it.
    ''' </summary>
    Public Function pub_Cast_交接班(byWHID As String, by_起始日 As String, by_起始時間 As String, by_終止日 As String, by_終止時間 As String,
                                 ByRef sdt_營業 As DataTable,
                                 ByRef sdt_現金 As DataTable,
                                 ByRef sdt_不是現金 As DataTable,
                                 ByRef ref現金 As String,
                                 ByRef referrMessage As String) As Boolean

        Dim StrExc As New System.Text.StringBuilder
        Dim M1 As String = by_起始日
        Dim M2 As String = by_終止日
        Dim S1 As String = by_起始時間
        Dim S2 As String = by_終止時間
        ' Lower bound of the window: start date followed by start time, compared as a string
        ' against each row's date column plus time column.
        Dim oSql7 As String = M1 & S1
        ' The trailing "z" lets rows within the end minute pass, because digits sort below letters
        ' in the usual collations. With M2="0105" and S2="1800", the bound is "01051800z". A row
        ' key "0105180030" differs at its ninth character, where '3' < 'z', so the row is
        ' included. Without the "z", that longer key would compare greater than "01051800" and
        ' drop out.
        Dim oSql8 As String = M2 & S2 & "z" '這是為了判斷大小所以加上一個字母
        ' An empty or blank warehouse ID adds no warehouse condition, so all warehouses are
        ' summed.
        Dim oSql9 As String = byWHID
        Dim oSql10 As String = ""
        Dim sErr As String
        Try
            referrMessage = ""
            ' Defaults that hold if the work fails part way: "0" cash and an empty message.
            ref現金 = "0"

            sdt_營業.Clear()
            sdt_現金.Clear()
            sdt_不是現金.Clear()
            '銷貨
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prn_HdLi_211101_營業相關"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("RE_pay_tb211026"), 0, False, "")

            ' The padded literals set column widths, since SELECT INTO sizes each column from this
            ' first select. 'TBB009      ' leaves room for 'TBB009R' and 'TBB009L', and 'J '
            ' leaves room for 'J1' and 'J2', which are inserted later.
            oSql10 &= "select '銷貨收入      ' as 營業方式"
            ' Net sales amount per row: C10 minus C30. The C30 portion can be listed separately
            ' below as its own line.
            oSql10 &= "," & Ft_IIF_ISnull_Sum("C10-C30") & " as 營業金額"
            oSql10 &= ",'TBB009      ' as tb"
            oSql10 &= ",'J ' as datype"
            oSql10 &= ",'1' as ordy"
            oSql10 &= String.Format(" into {0} from TBB009 a ", Ft_Tb("prn_HdLi_211101_營業相關"))
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            ' Only TBB009 rows whose C52 equals "1" are counted here and in the other TBB009
            ' queries that repeat this condition.
            oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
            StrExc.AppendLine(oSql10)

            ' Names the target columns explicitly. The inserts at 61, 76, 91 and 105 omit the
            ' column list, so their select order must stay 營業方式, 營業金額, tb, datype, ordy.
            oSql10 = " insert into " & Ft_Tb("prn_HdLi_211101_營業相關")
            oSql10 &= " (營業方式,營業金額,tb,datype,ordy) "
            oSql10 &= " select '服務收入' as 營業方式"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("C11") & " as 營業金額"
            oSql10 &= ",'TBB009' as tb"
            oSql10 &= ",'K' as datype"
            oSql10 &= ",'2' as ordy"
            oSql10 &= " from TBB009 a "
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
            StrExc.AppendLine(oSql10)

            ' Deposit income is read from TBB009L, whose warehouse column is C63 rather than C43.
            If PuC26 = "A" Then
                oSql10 = " insert into " & Ft_Tb("prn_HdLi_211101_營業相關")
                oSql10 &= " select '訂金收入' as 營業方式"
                oSql10 &= "," & Ft_IIF_ISnull_Sum("C46") & " as 營業金額"
                oSql10 &= ",'TBB009L' as tb"
                oSql10 &= ",'L' as datype"
                oSql10 &= ",'3' as ordy"
                oSql10 &= " from TBB009L a "
                oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                If Trim(oSql9) <> "" Then
                    oSql10 &= String.Format(" and a.C63 ={0}", SqlInsert(oSql9, False))
                End If
                StrExc.AppendLine(oSql10)

            End If

            oSql10 = " insert into " & Ft_Tb("prn_HdLi_211101_營業相關")
            oSql10 &= " select '銷售退回' as 營業方式"
            ' Negating C10 makes returns reduce the business total instead of adding to it.
            oSql10 &= "," & Ft_IIF_ISnull_Sum("-C10") & " as 營業金額"
            oSql10 &= ",'TBB009R' as tb"
            oSql10 &= ",'M' as datype"
            oSql10 &= ",'4' as ordy"
            oSql10 &= " from TBB009R a "
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            StrExc.AppendLine(oSql10)

            ' Both sub-items require PuC22 = "A", and each also needs its own flag. The C30>0 and
            ' C26>0 filters keep rows with no such amount out of the sum.
            If PuC22 = "A" Then '回數券
                If PuC140_BOOL Then
                    oSql10 = " insert into " & Ft_Tb("prn_HdLi_211101_營業相關")
                    oSql10 &= " select '回數/提貨券' as 營業方式"
                    oSql10 &= "," & Ft_IIF_ISnull_Sum("C30") & " as 營業金額"
                    oSql10 &= ",'TBB009' as tb"
                    oSql10 &= ",'J1' as datype"
                    oSql10 &= ",'5' as ordy"
                    oSql10 &= " from TBB009 a "
                    oSql10 &= String.Format(" where C30>0 and a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                    If Trim(oSql9) <> "" Then
                        oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
                    End If
                    StrExc.AppendLine(oSql10)
                End If
                If PuC141_BOOL Then
                    oSql10 = " insert into " & Ft_Tb("prn_HdLi_211101_營業相關")
                    oSql10 &= " select '儲值存入' as 營業方式"
                    oSql10 &= "," & Ft_IIF_ISnull_Sum("C26") & " as 營業金額"
                    oSql10 &= ",'TBB009' as tb"
                    oSql10 &= ",'J2' as datype"
                    oSql10 &= ",'6' as ordy"
                    oSql10 &= " from TBB009 a "
                    oSql10 &= String.Format(" where C26>0 and a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                    If Trim(oSql9) <> "" Then
                        oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
                    End If
                    StrExc.AppendLine(oSql10)
                End If
            End If
            ' First batch: creates and fills the business table. ordy values 1 to 6 fix the
            ' display order used when it is read at 344.
            Exec_SqlMSAC(AdoConn1, StrExc, False, Nothing, Nothing)

            StrExc.Clear()
            ' Payment totals per code in TBB009 C46, named through TBB009AC. Codes '', '00004' and
            ' '00000' are excluded; '00000' sales are split by code through TBB009AR in the next
            ' statement.
            oSql10 = " select a.C46 as 收款代碼"
            oSql10 &= "," & Ft_IIF_ISnull_MAX("b.C01", "''") & " as 收款方式"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("a.C37") & " as 應收款項"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("a.C38") & " as 已收款項"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("a.C37-a.C38") & " as 未收款項"
            oSql10 &= " ,'TBB009      ' as tb"
            oSql10 &= " ,'A' as datype"
            oSql10 &= " ,'1' as ordy"
            oSql10 &= String.Format(" into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " from TBB009 a  "
            oSql10 &= " inner join TBB009AC b on a.C46 = b.A01"
            oSql10 &= "  where a.C46 not in ('','00004','00000') "
            oSql10 &= String.Format(" and a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
            oSql10 &= " group by a.C46"
            StrExc.AppendLine(oSql10)

            ' Sales coded '00000' are broken into their TBB009AR lines and grouped by each line's
            ' code b.A03. A sale with two line codes therefore adds to two rows.
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " select b.A03 as 收款代碼"
            oSql10 &= "," & Ft_IIF_ISnull_MAX("c.C01", "''") & " as 收款方式"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("b.C01") & " as 應收款項"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("b.C02") & " as 已收款項"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("b.C01-b.C02") & " as 未收款項"
            oSql10 &= " ,'TBB009' as tb"
            oSql10 &= " ,'A' as datype"
            oSql10 &= " ,'1' as ordy"
            oSql10 &= " from ((TBB009 a inner join TBB009AR b on a.A01 = b.A01) "
            oSql10 &= " inner join TBB009AC c on b.A03=c.A01) "
            oSql10 &= "  where a.C46 in ('00000') "
            oSql10 &= String.Format(" and a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
            oSql10 &= " group by b.A03"
            StrExc.AppendLine(oSql10)

            ' Prefixes '營業' to payment names taken from TBB009AC, e.g. 'X' becomes '營業X'. It runs
            ' before the later inserts, so their fixed names are never prefixed. The left(...,2)
            ' check leaves names already starting with '營業' unchanged.
            oSql10 = " update " & Ft_Tb("RE_pay_tb211026") & " set 收款方式='營業'+收款方式 where left(收款方式,2)<>'營業' "
            StrExc.AppendLine(oSql10)

            ' Second batch: SELECT INTO must run before the insert and the rename that target
            ' RE_pay_tb211026.
            Exec_SqlMSAC(AdoConn1, StrExc, False, Nothing, Nothing)

            StrExc.Clear()
            '插入訂金現金
            If PuC26 = "A" Then
                oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
                oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
                oSql10 &= " select '00001','訂金現金'"
                oSql10 &= "," & Ft_IIF_ISnull_Sum("C46") & " as 應收款項"
                oSql10 &= " ,0 as 已收款項"
                oSql10 &= " ,0 as 未收款項"
                oSql10 &= " ,'TBB009L' as tb"
                oSql10 &= " ,'B' as datype"
                oSql10 &= " ,'2' as ordy"
                oSql10 &= " from TBB009L a  "
                oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                oSql10 &= " and a.C90='00001'"
                oSql10 &= " and a.C46>0"
                If Trim(oSql9) <> "" Then
                    oSql10 &= String.Format(" and a.C63 ={0}", SqlInsert(oSql9, False))
                End If
                StrExc.AppendLine(oSql10)
            End If

            '添加其他輸出現金
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
            oSql10 &= " select '00001','其他支出現金'"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("-b.C03") & " as 應收款項"
            oSql10 &= " ,0 as 已收款項"
            oSql10 &= " ,0 as 未收款項"
            oSql10 &= " ,'TBB012' as tb"
            oSql10 &= " ,'C' as datype"
            oSql10 &= " ,'5' as ordy"
            oSql10 &= " from (TBB012 a inner join TBB013 b on a.A01=b.A01)"
            oSql10 &= String.Format(" where a.C01+left(a.C12,5) between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and b.C05='Y' and left(b.C01,1) >='5'"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C19 ={0}", SqlInsert(oSql9, False))
            End If
            StrExc.AppendLine(oSql10)

            '其他收入現金
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
            oSql10 &= " select '00001','其他收入現金'"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("b.C03") & " as 應收款項"
            oSql10 &= " ,0 as 已收款項"
            oSql10 &= " ,0 as 未收款項"
            oSql10 &= " ,'TBB012' as tb"
            oSql10 &= " ,'D' as datype"
            oSql10 &= " ,'3' as ordy"
            oSql10 &= " from (TBB012 a inner join TBB013 b on a.A01=b.A01)"
            oSql10 &= String.Format(" where a.C01+left(a.C12,5) between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and b.C05='Y' and left(b.C01,1) <='4'"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C19 ={0}", SqlInsert(oSql9, False))
            End If
            StrExc.AppendLine(oSql10)

            '插入銷售退回現金
            '6.現金
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
            oSql10 &= " select '00001','銷售退回現金'"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("-b.C03") & " as 應收款項"
            oSql10 &= " ,0 as 已收款項"
            oSql10 &= " ,0 as 未收款項"
            oSql10 &= " ,'TBB009R' as tb"
            oSql10 &= " ,'E' as datype"
            oSql10 &= " ,'4' as ordy"
            oSql10 &= " from ((TBB009R a "
            oSql10 &= " inner join TBB101AP b on a.A01=b.C01)"
            oSql10 &= " inner join TBB100AP c on b.A01=c.A01)"
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and b.C04='B' and c.C02>0"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            StrExc.AppendLine(oSql10)

            ' Third batch: cash rows, all coded '00001'.
            Exec_SqlMSAC(AdoConn1, StrExc, False, Nothing, Nothing)
            StrExc.Clear()

            '訂金
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
            oSql10 &= " select '00003','訂金'"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("C46") & " as 應收款項"
            oSql10 &= " ,0 as 已收款項"
            oSql10 &= " ,0 as 未收款項"
            oSql10 &= " ,'TBB009L' as tb"
            oSql10 &= " ,'F' as datype"
            oSql10 &= " ,'3' as ordy"
            oSql10 &= " from TBB009L a "
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and a.C90<>'00001'"
            oSql10 &= " and a.C46>0"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C63 ={0}", SqlInsert(oSql9, False))
            End If
            StrExc.AppendLine(oSql10)

            '銷售退回
            '退回訂金
            oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
            oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
            oSql10 &= " select '00003','銷售退回'"
            oSql10 &= "," & Ft_IIF_ISnull_Sum("a.應收款項") & " as 應收款項"
            oSql10 &= " ,0 as 已收款項"
            oSql10 &= " ,0 as 未收款項"
            oSql10 &= " ,'TBB009R' as tb"
            oSql10 &= " ,'G' as datype"
            oSql10 &= " ,'4' as ordy from"
            oSql10 &= " (select " & Ft_IIF_ISnull_Sum("-b.C03") & " as 應收款項 from ((TBB009R a "
            oSql10 &= " inner join TBB101AP b on a.A01=b.C01)"
            oSql10 &= " inner join TBB100AP c on b.A01=c.A01)"
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and b.C04='B' and c.C02=0"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= " union all"
            oSql10 &= " select " & Ft_IIF_ISnull_Sum("-(a.C37-a.C38)") & " as 應收款項 from TBB009R a "
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and a.C37-a.C38>0"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= " union all"
            oSql10 &= " select " & Ft_IIF_ISnull_Sum("C25") & " from TBB009R a"
            oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
            oSql10 &= " and a.C46='00004'"
            If Trim(oSql9) <> "" Then
                oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
            End If
            oSql10 &= " ) a"
            StrExc.AppendLine(oSql10)

            ' Voucher deduction C14 and stored-value deduction C25 depend only on PuC22, not on
            ' PuC140_BOOL or PuC141_BOOL.
            If PuC22 = "A" Then '回數券
                oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
                oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
                oSql10 &= " select '00003' as 收款代碼, '回數券抵扣' as 收款方式"
                oSql10 &= "," & Ft_IIF_ISnull_Sum("a.C14") & " as 應收款項"
                oSql10 &= " ,0 as 已收款項"
                oSql10 &= " ,0 as 未收款項"
                oSql10 &= " ,'TBB009' as tb"
                oSql10 &= " ,'H' as datype"
                oSql10 &= " ,'1' as ordy"
                oSql10 &= " from TBB009 a   "
                oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                If Trim(oSql9) <> "" Then
                    oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
                End If
                oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
                StrExc.AppendLine(oSql10)

                oSql10 = String.Format(" insert into {0}", Ft_Tb("RE_pay_tb211026"))
                oSql10 &= " (收款代碼,收款方式,應收款項,已收款項,未收款項,tb,datype,ordy) "
                oSql10 &= " select '00003' as 收款代碼, '儲值抵扣' as 收款方式"
                oSql10 &= "," & Ft_IIF_ISnull_Sum("a.C25") & " as 應收款項"
                oSql10 &= " ,0 as 已收款項"
                oSql10 &= " ,0 as 未收款項"
                oSql10 &= " ,'TBB009' as tb"
                oSql10 &= " ,'I' as datype"
                oSql10 &= " ,'2' as ordy"
                oSql10 &= " from TBB009 a   "
                oSql10 &= String.Format(" where a.C01+a.C02 between {0} and {1}", SqlInsert(oSql7, False), SqlInsert(oSql8, False))
                If Trim(oSql9) <> "" Then
                    oSql10 &= String.Format(" and a.C43 ={0}", SqlInsert(oSql9, False))
                End If
                oSql10 &= String.Format(" and a.C52 = {0}", SqlInsert("1", True))
                StrExc.AppendLine(oSql10)
            End If

            ' Fourth batch: the '00003' rows.
            Exec_SqlMSAC(AdoConn1, StrExc, False, Nothing, Nothing)

            sErr = ""
            '營業相關
            oSql10 = " select * from " & Ft_Tb("prn_HdLi_211101_營業相關") & " order by ordy"
            sdt_營業 = AdoConn1.GetDataTable(AdoConn1, oSql10, sErr)
            If sErr.Trim <> "" Then
                Err.Description = sErr : Err.Raise(1)
            End If

            '現金
            oSql10 = " select 收款代碼,收款方式"
            oSql10 &= ",sum(應收款項) as 應收款項"
            oSql10 &= ",sum(已收款項) as 已收款項"
            oSql10 &= ",sum(未收款項) as 未收款項,tb,datype,ordy from " & Ft_Tb("RE_pay_tb211026")
            oSql10 &= " where 收款代碼='00001' "
            oSql10 &= " group by 收款代碼,收款方式,tb,datype,ordy"
            oSql10 &= " order by ordy"
            sdt_現金 = AdoConn1.GetDataTable(AdoConn1, oSql10, sErr)
            If sErr.Trim <> "" Then
                Err.Description = sErr : Err.Raise(1)
            End If

            ' Adds every '00001' amount, with expenses and refunds already negative. For example,
            ' 500 + 100 - 200 - 50 gives "350".
            oSql10 = "select sum(應收款項) from " & Ft_Tb("RE_pay_tb211026") & " where 收款代碼='00001'"
            ref現金 = CDBL_X(AdoConn1.GetData(AdoConn1, oSql10, False)).ToString

            '其他
            oSql10 = " select 收款代碼,收款方式"
            oSql10 &= ",sum(應收款項) as 應收款項"
            oSql10 &= ",sum(已收款項) as 已收款項"
            oSql10 &= ",sum(未收款項) as 未收款項,tb,datype,ordy from " & Ft_Tb("RE_pay_tb211026")
            oSql10 &= " where 收款代碼<>'00001' "
            oSql10 &= " group by 收款代碼,收款方式,tb,datype,ordy"
            oSql10 &= " order by ordy"
            sdt_不是現金 = AdoConn1.GetDataTable(AdoConn1, oSql10, sErr)
            If sErr.Trim <> "" Then
                Err.Description = sErr : Err.Raise(1)
            End If

            Return True
        Catch ex As Exception
            ' Err.Description carries the message of the caught exception, including those raised
            ' from a non-empty sErr.
            referrMessage = Err.Description
            Return False
        Finally
            ' Runs on success and on failure, so the working tables never outlive the call. The
            ' DataTables already read are separate from the dropped tables.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prn_HdLi_211101_營業相關"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("RE_pay_tb211026"), 0, False, "")
        End Try

    End Function


End Module
