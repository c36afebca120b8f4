' Turns one processing order into stock documents: it checks the order, expands each ordered
' product into component rows, and writes a picking document (TBB018/TBB019) and an assembly
' document (TBB014/TBB015 with their GS detail tables). The control path is strict: validate the
' order and its products, build the component table dd through Appdef_AddFiles, write picking
' lines, write product lines with averaged cost, record fees, then hand both document numbers to
' fun_BOM領料處理 and fun_BOM組裝入庫處理. The last step flags the order as done. Every failure becomes
' Err.Description, which is returned through referrmsg with False.
Imports System.Data.SqlClient
Imports MySharpZip.Checksums
Imports System.Globalization
Imports EZTSlogic

Imports System.Windows.Forms

Partial Module Fun_Appdef


    ''' <summary>
    ''' Returns True only after every step, including the final TBB163 update, has run; any
    ''' Err.Raise or database exception jumps to the Catch, so steps after the failing one are
    ''' skipped.
    ''' </summary>
    Public Function fun_BOM組裝作業(ByRef DB As ClassDB, by工單單號 As String, by製造日期 As String, ByRef referrmsg As String) As Boolean


        Dim SbSql As New System.Text.StringBuilder
        Dim SQLExec As String = ""
        Dim errmsg As String = ""

        ' Holds the "加工單:" plus order number text stored on both generated headers, which links
        ' each document back to the order.
        Dim iRun As String = ""

        ' Reused three times: for the products lacking component setup, then reset before the
        ' scratch table is created, and finally for the per-material totals read back from the
        ' scratch table.
        Dim dt20210407 As New DataTable
        Dim dh As New DataTable

        Dim dm As New DataTable
        Dim dd As New DataTable

        ' GetNOHID is the assembly document number (TBB014) and GetNOHID2 is the picking document
        ' number (TBB018); both are written back to the order at the end.
        Dim GetNOHID As String = ""
        Dim GetNOHID2 As String = ""
        ' Column list for the current INSERT; the VALUES that follow must match it one-to-one in
        ' order and count.
        Dim ckbit As String = ""
        Dim cDep As String = ""

        Dim iRow As Integer = 0


        Try
            Dim bpg As String = ""
            ' Running total of the per-line shared costs, which becomes header field C04 of the
            ' assembly document.
            Dim d24844 As Decimal = 0.0
            SbSql.Clear()
            ' Drops any leftover scratch table first, so that the SELECT ... INTO further down can
            ' create it again; SELECT INTO fails when the target already exists.
            SbSql.AppendLine("drop table " & Ft_Tb("TBB019_20210407"))
            Exec_Sql(AdoConn1, SbSql, Nothing, False)
            SbSql.Clear()



            ' Lists each product on the order's TBB164 lines whose left join to TBA167 yields a
            ' null C01, meaning no component setup; GROUP BY reports each product once even when
            ' it is on several lines.
            SQLExec = " select a.C01 as 產品代號,c.C01 as 產品名稱 from ((TBB164 a "
            SQLExec &= " left join TBA167 b on a.C01=b.A01)"
            SQLExec &= " left join TBA011 c on a.C01=c.A01)"

            SQLExec &= String.Format(" where a.A01={0}", SqlInsert(by工單單號))
            SQLExec &= " and b.C01 is null"

            SQLExec &= " group by a.C01,c.C01"

            ' errmsg is empty after a successful read, so the loop below can append one message
            ' line per unconfigured product and raise once with all of them.
            dt20210407 = AdoConn1.GetDataTable(AdoConn1, SQLExec, errmsg)
            If errmsg <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If
            ' Late-bound loop variable, so the column lookups below are resolved at run time.
            Dim dr20210407
            For Each dr20210407 In dt20210407.Rows
                errmsg &= Trim(dr20210407("產品代號")) & "【" & Trim(dr20210407("產品名稱")) & "】無設定相關子料設定,無法加工!!" & vbCrLf
            Next
            ' Any product without component setup stops the whole run before anything is written.
            If errmsg.Trim <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If


            ' The order header; only Rows(0) is used from here on, for the processed flag, C08,
            ' C09 and C32.
            SbSql.Clear()
            SbSql.AppendLine("select * from TBB163")
            SbSql.AppendLine(String.Format("where A01={0}", SqlInsert(by工單單號)))
            dh = AdoConn1.GetDataTable(AdoConn1, SbSql.ToString, errmsg)
            If errmsg <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If
            If dh.Rows.Count <= 0 Then
                Err.Description = "加工單已不存在,請重新查詢。"
                Err.Raise(1)
            Else
                ' This check pairs with the final update that sets C06 to "Y", so a second run on
                ' the same order is refused.
                If dh.Rows(0)("C06") = "Y" Then '已加工
                    Err.Description = "加工單已加工,無法重複加工。"
                    Err.Raise(1)
                End If
                ' Concatenating "" turns a DBNull into an empty string, so the blank check below
                ' catches both missing and empty values.
                cDep = dh.Rows(0)("C09") & "" '領料據點
            End If
            If cDep.Trim = "" Then
                Err.Description = "錯誤!!領料據點空白。"
                Err.Raise(1)
            End If

            ' Fee rows of the order, kept until after the product lines are written and then
            ' copied into TBB014S.
            Dim dt As New DataTable
            SbSql.Clear()
            SbSql.AppendLine("select * from TBB163S")
            SbSql.AppendLine(String.Format("where A01={0}", SqlInsert(by工單單號)))
            dt = AdoConn1.GetDataTable(AdoConn1, SbSql.ToString, errmsg)
            If errmsg <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If

            ' One row per order line, with product, quantity, unit and optional batch fields; the
            ' ISNULL wrappers make lines with no TBB164GS match come back as empty strings instead
            ' of nulls.
            SbSql.Clear()
            SbSql.AppendLine("select a.A01 as 單號,a.C01 as 產品代號,c.C01 as 產品名稱,a.C03 as 數量,b.C01 as 單位,a.C02 as 單位代號")

            SbSql.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ") as 批號")
            SbSql.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ") as 有效日")
            SbSql.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C05", "''") & ") as GS3")
            SbSql.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C06", "''") & ") as GS4")

            SbSql.AppendLine("from (((TBB164 as a")
            SbSql.AppendLine("left join TBB164GS a2 on a.A01=a2.A01 and a.A03=a2.A03)")
            SbSql.AppendLine("left join TBA105 as b on a.C02=b.A01)")
            SbSql.AppendLine("left join TBA011 c on a.C01=c.A01)")
            SbSql.AppendLine(String.Format("where a.A01={0}", SqlInsert(by工單單號)))
            dm = AdoConn1.GetDataTable(AdoConn1, SbSql.ToString, errmsg)
            If errmsg <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If
            ' An order with no lines cannot be assembled, so processing stops here.
            If dm.Rows.Count <= 0 Then
                Err.Description = "加工單無可加工商品."
                Err.Raise(1)
            End If


            ' dd is built here and filled by Appdef_AddFiles; the LINQ queries and insert loops
            ' below read these exact column names, so renaming one breaks them.
            dd.Columns.Add("單號", GetType(String))
            dd.Columns.Add("產品代號", GetType(String))
            dd.Columns.Add("數量", GetType(Decimal))
            dd.Columns.Add("材料代號", GetType(String))
            dd.Columns.Add("材料名稱", GetType(String))
            dd.Columns.Add("用量", GetType(Decimal))
            dd.Columns.Add("單位", GetType(String))
            dd.Columns.Add("材料單位", GetType(String))
            dd.Columns.Add("成本", GetType(Decimal))
            dd.Columns.Add("單位成本", GetType(Decimal))
            dd.Columns.Add("單位用量", GetType(Decimal))
            ' Late-bound so that dr("數量") can be passed straight through as the line quantity.
            Dim dr
            For Each dr In dm.Rows
                Dim BomNO As String = dh.Rows(0)("C09") & "" '組成單別
                Dim ComDid As String = dr("產品代號")
                Dim ComDname As String = ""
                ' Called once per order line with that line's quantity and the shared dd table, so
                ' rows from every line collect in dd.
                Appdef_AddFiles(BomNO, ComDid, ComDname, dr, dd, dr("數量"), AdoConn1)
            Next
            ' An empty dd means no line produced any component, so no picking lines could be
            ' written.
            If dd.Rows.Count = 0 Then
                Err.Description = "無任何子料件設定" & vbCrLf2 & "無法加工!!"
                Err.Raise(1)
            End If

            '--------
            '--1.領料單
            '--------


            GetNOHID2 = NumberMY(AdoConn1, "TBB018", "A01", by製造日期)

            ' 24 columns; the VALUES below list 24 items in the same order, with the picking
            ' location C09 in position 13 and the source table name plus order number at the end.
            ckbit = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
            ckbit &= "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22"
            SbSql.Clear()
            SbSql.AppendLine(String.Format("insert into TBB018({0}) values(", ckbit))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(GetNOHID2)))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("A")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(by製造日期)))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(dh.Rows(0)("C08") & "")))
            SbSql.AppendLine("0,") '--少扣用量
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',") 'soNO
            ' The same text is written to both headers (here and for TBB014), so both documents
            ' carry the order number.
            iRun = "加工單:" & by工單單號
            SbSql.AppendLine(String.Format("{0},", SqlInsert(iRun)))
            SbSql.AppendLine("'A',")
            SbSql.AppendLine("'0',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine(String.Format("{0},", SqlInsert(dh.Rows(0)("C09") & ""))) '領料據點
            ' The invariant culture fixes the yyyy/MM/dd text whatever the user's regional
            ' settings are.
            SbSql.AppendLine(String.Format("{0},", SqlInsert(Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture))))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture))))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID)))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID)))
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("'TBB163',")
            SbSql.AppendLine(String.Format("{0})", SqlInsert(dh.Rows(0)("A01") & "")))

            ' The picking header is written at once, before its lines, and stays written even if a
            ' later step raises.
            AdoConn1.objCmd.CommandText = SbSql.ToString
            AdoConn1.objCmd.ExecuteNonQuery()



            '--BEG --test

            dt20210407 = New DataTable
            ' WHERE 1=0 copies TBB019's structure with no rows, giving an empty scratch table of
            ' the same shape to collect raw material lines.
            SQLExec = String.Format("select * into {0} from TBB019 where 1=0", Ft_Tb("TBB019_20210407"))
            AdoConn1.objCmd.CommandText = SQLExec
            AdoConn1.objCmd.ExecuteNonQuery()

            '--END
            SbSql.Clear()
            iRow = 0
            ' Every dd row becomes a scratch line with C02 set to 材料代號 and C04 set to 用量; the
            ' sequence here only matters for the scratch table.
            For Each drMat As DataRow In dd.Rows

                iRow += 1

                ckbit = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08"
                SQLExec = String.Format("insert into " & Ft_Tb("TBB019_20210407") & "({0}) values(", ckbit)
                SQLExec &= String.Format("{0},", SqlInsert(GetNOHID2))
                SQLExec &= String.Format("{0},", SqlInsert("A"))
                SQLExec &= String.Format("{0},", SqlInsert(iRow.ToString, True))
                SQLExec &= "'',"
                SQLExec &= String.Format("{0},", SqlInsert(drMat("材料代號") & ""))
                SQLExec &= "'',"
                SQLExec &= String.Format("{0},", SqlInsert(drMat("用量") & "", True))
                SQLExec &= "0,"
                SQLExec &= "0,"
                SQLExec &= "'',"
                SQLExec &= "'')"
                SbSql.AppendLine(SQLExec)
            Next


            ' All scratch inserts run together as one batch from SbSql, which is cleared just
            ' after.
            Exec_SqlMSAC(AdoConn1, SbSql, False)
            SbSql.Clear()
            ' Merges repeated materials: if material M needs 2 for one product and 3 for another,
            ' one row comes back with C02 = M and C04 = 5, so the real TBB019 gets one line per
            ' material.
            SQLExec = "select C02,sum(C04) as C04 from " & Ft_Tb("TBB019_20210407") & " group by C02"

            dt20210407 = AdoConn1.GetDataTable(AdoConn1, SQLExec, errmsg)
            If errmsg.Trim <> "" Then
                Err.Description = errmsg
                Err.Raise(1)
            End If
            ' Line number for the TBB019/TBB019GS rows written in the else branch; it is also
            ' handed to the batch helper, and it counts across all materials.
            Dim iq As Integer = 0
            For Each drItem As DataRow In dt20210407.Rows


                ' Total quantity needed for this material, used in the batch lookup.
                Dim fun數量 As Double = CDBL_X(drItem("C04") & "")

                Dim DT批號有效日 As New DataTable

                ' itemsid already holds the SqlInsert output of the material code and is passed on
                ' in that form.
                Dim itemsid As String = SqlInsert(Trim(drItem("C02").ToString))

                ' Only when publeB5GS is on, the TBB005GS row for this material and picking
                ' location gets a fresh timestamp in C02 before the batch lookup.
                If publeB5GS = True Then
                    SQLExec = String.Format(" update TBB005GS set C02={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
                    SQLExec &= String.Format(" where A01={0}", SqlInsert(itemsid))
                    SQLExec &= String.Format(" and A03={0}", SqlInsert(cDep))
                    AdoConn1.objCmd.CommandText = SQLExec
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If

                ' A failed lookup stops the run; a successful one may still return no rows, and
                ' that case falls to the plain insert.
                If fun_GetItem_批號_有效日(itemsid, cDep, fun數量, DT批號有效日, errmsg) = False Then
                    Err.Description = errmsg
                    Err.Raise(1)
                Else
                    ' Batch-split lines are used only when rows were found and publeB5GS is on;
                    ' the helper gets the same SbSql, so its statements join this batch.
                    If DT批號有效日.Rows.Count > 0 And publeB5GS = True Then
                        '----------------
                        If pri_BOM組裝_領料單_批號_有效日(DT批號有效日, GetNOHID2, cDep, drItem("C02") & "", iq, fun數量, SbSql, errmsg) = False Then
                            Err.Description = errmsg
                            Err.Raise(1)
                        End If
                    Else

                        ' One TBB019 line for the whole summed quantity, plus a matching TBB019GS
                        ' line with empty batch and expiry fields.
                        iq += 1
                        ckbit = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08"
                        SQLExec = String.Format("insert into TBB019 ({0}) values(", ckbit)
                        SQLExec &= String.Format("{0},", SqlInsert(GetNOHID2))
                        SQLExec &= String.Format("{0},", SqlInsert("A"))
                        SQLExec &= String.Format("{0},", SqlInsert(iq.ToString, True))
                        SQLExec &= "'',"
                        SQLExec &= String.Format("{0},", SqlInsert(drItem("C02") & ""))
                        SQLExec &= "'',"
                        SQLExec &= String.Format("{0},", SqlInsert(drItem("C04") & "", True))
                        SQLExec &= "0,"
                        SQLExec &= "0,"
                        SQLExec &= "'',"
                        SQLExec &= "'')"
                        SbSql.AppendLine(SQLExec)

                        ' The GS line repeats document number, "A" and iq so that it pairs with
                        ' the TBB019 line just added.
                        ckbit = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                        SQLExec = " insert into TBB019GS  (" & ckbit & ") values ("
                        SQLExec &= SqlInsert(GetNOHID2, False) & ","
                        SQLExec &= String.Format("{0},", SqlInsert("A"))
                        SQLExec &= SqlInsert(iq, True) & ","
                        SQLExec &= SqlInsert(drItem("C02") & "") & ","
                        SQLExec &= SqlInsert(cDep) & ","
                        SQLExec &= SqlInsert("") & ","
                        SQLExec &= SqlInsert("") & ","
                        SQLExec &= SqlInsert("") & ","
                        SQLExec &= SqlInsert(drItem("C04") & "", True) & ","
                        SQLExec &= SqlInsert("0", True) & ","
                        SQLExec &= String.Format("{0},", SqlInsert(""))
                        SQLExec &= String.Format("{0},", SqlInsert(""))
                        SQLExec &= String.Format("{0})", SqlInsert(""))
                        SbSql.AppendLine(SQLExec)

                    End If
                End If

            Next
            ' Runs every picking-line insert gathered in the loop in one batch.
            Exec_SqlMSAC(AdoConn1, SbSql, False)

            SbSql.Clear()

            ' The scratch table is no longer needed once the real lines are written.
            SbSql.AppendLine("drop table " & Ft_Tb("TBB019_20210407"))
            Exec_Sql(AdoConn1, SbSql, Nothing, False)
            SbSql.Clear()


            ' The assembly document gets its own number, separate from the picking number.
            GetNOHID = NumberMY(AdoConn1, "TBB014", "A01", by製造日期)



            ' 42 columns (A01, A02, C01 to C40); the VALUES list must keep the same count, so add
            ' or remove a column in both places together.
            ckbit = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
            ckbit &= "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,"
            ckbit &= "C25,C26,C27,C28,C29,C30,C31,C32,C33,C34,C35"
            ckbit &= ",C36,C37,C38,C39,C40"

            SbSql.Clear()
            SbSql.AppendLine(String.Format("insert into TBB014({0}) values(", ckbit))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(GetNOHID)))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("A")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(by製造日期)))
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            iRun = "加工單:" & by工單單號
            SbSql.AppendLine(String.Format("{0},", SqlInsert(iRun)))
            SbSql.AppendLine("'',")
            SbSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID)))
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")
            ' Header C32 is used for this header, for each TBB015GS line and for fun_BOM組裝入庫處理.
            SbSql.AppendLine(String.Format("{0},", SqlInsert(dh.Rows(0)("C32") & "")))
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")


            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))

            SbSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID)))
            SbSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID)))
            SbSql.AppendLine("'',")
            SbSql.AppendLine("'TBB163',")
            SbSql.AppendLine(String.Format("{0},", SqlInsert(dh.Rows(0)("A01") & "")))
            SbSql.AppendLine("'',")
            SbSql.AppendLine("0,")
            SbSql.AppendLine("0,")
            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))
            SbSql.AppendLine(String.Format("{0},", SqlInsert("")))
            SbSql.AppendLine(String.Format("{0})", SqlInsert("0", True)))

            AdoConn1.objCmd.CommandText = SbSql.ToString
            AdoConn1.objCmd.ExecuteNonQuery()


            ' iRow is reused as the TBB015 line number, and bpg and d24844 are reset before the
            ' product loop.
            iRow = 0
            bpg = ""
            d24844 = 0.0

            For Each drProd As DataRow In dm.Rows
                iRow += 1

                bpg = drProd("產品代號").ToString.Trim

                ' Total component cost for this product code across all order lines, not just the
                ' current line.
                Dim Sum成本 As Integer = (From p1 In dd Where p1("產品代號") = bpg).Sum(Function(x) CInt(x("成本")))

                ' Total ordered quantity of the same product code across all lines, so every line
                ' of one product shares one unit cost.
                Dim Sum數量 As Integer = (From p As DataRow In dm Where p("產品代號") = bpg).Sum(Function(x) CInt(x("數量")))
                ' Components of this exact line, matched on both order number and product code,
                ' used only for the note text.
                Dim compoeprodlist = (From p1 In dd Where p1("單號") = drProd("單號") And p1("產品代號") = drProd("產品代號"))
                Dim CID24844 As Decimal = 0.0
                ' Unit cost = total cost / total quantity, rounded to intRound places; for example
                ' cost 300 and quantity 4 give 75, and zero quantity gives 0 instead of dividing
                ' by zero.
                If Sum數量 <> 0 Then
                    CID24844 = RoundS(CDBL_X(Sum成本) / CDBL_X(Sum數量), intRound)
                Else
                    CID24844 = 0.0
                End If


                ' Line cost = line quantity × unit cost, so a line of 3 at 75 gives 225.
                Dim SumCalcShareCost As Decimal = RoundS(CDBL_X(drProd("數量")) * CID24844, intRound)
                Dim iruncom As String = ""
                SbSql.Clear()
                ckbit = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13"
                SbSql.AppendLine(String.Format("insert into TBB015({0}) values(", ckbit))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(GetNOHID)))
                SbSql.AppendLine(String.Format("{0},", SqlInsert("A")))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(iRow.ToString, True)))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(drProd("產品代號") & "")))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(drProd("單位代號") & "")))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(drProd("數量") & "", True)))
                SbSql.AppendLine(String.Format("{0},", SqlInsert(drProd("數量") & "", True)))
                ' Builds the note as one "材料:name 成本:unit cost*unit usage" entry per component,
                ' separated by line breaks.
                For Each dr2 In compoeprodlist
                    If iruncom.Trim = "" Then
                        iruncom &= "材料:" & Trim(dr2("材料名稱").ToString) & " 成本:" & RoundS(dr2("單位成本").ToString, intRound) & "*" & CDBL_X(dr2("單位用量").ToString)
                    Else
                        iruncom &= vbCrLf & "材料:" & Trim(dr2("材料名稱").ToString) & " 成本:" & RoundS(dr2("單位成本").ToString, intRound) & "*" & CDBL_X(dr2("單位用量").ToString)
                    End If
                Next
                ' The note is cut to at most 254 characters before it is stored.
                iruncom = Left(iruncom, 254)
                ' The unit cost goes into two columns of the line, with the line cost between
                ' them.
                SbSql.AppendLine(String.Format("{0},", SqlInsert(CID24844.ToString, True)))
                SbSql.AppendLine("0,")
                SbSql.AppendLine(String.Format("{0},", SqlInsert(SumCalcShareCost.ToString, True)))
                SbSql.AppendLine("'',")
                SbSql.AppendLine("'',")
                SbSql.AppendLine("0,")
                SbSql.AppendLine(String.Format("{0},", SqlInsert(CID24844.ToString, True)))
                SbSql.AppendLine("0,")
                SbSql.AppendLine(String.Format("{0})", SqlInsert(iruncom)))
                AdoConn1.objCmd.CommandText = SbSql.ToString
                AdoConn1.objCmd.ExecuteNonQuery()


                ' The GS line carries the order's batch (uppercased) and expiry for the product,
                ' keyed by the same document number and line.
                ckbit = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                SQLExec = " insert into TBB015GS  (" & ckbit & ") values ("
                SQLExec &= SqlInsert(GetNOHID, False) & ","
                SQLExec &= SqlInsert("A") & ","
                SQLExec &= SqlInsert(iRow.ToString, True) & ","

                SQLExec &= SqlInsert(drProd("產品代號") & "") & ","
                SQLExec &= SqlInsert(dh.Rows(0)("C32") & "") & ","

                SQLExec &= SqlInsert(Trim(drProd("批號")).ToString.ToUpper) & ","
                SQLExec &= SqlInsert(Trim(drProd("有效日"))) & ","
                SQLExec &= SqlInsert("") & ","
                SQLExec &= SqlInsert("") & ","
                SQLExec &= SqlInsert(drProd("數量"), True) & ","
                SQLExec &= String.Format("{0},", SqlInsert("0", True))
                SQLExec &= String.Format("{0},", SqlInsert(""))
                SQLExec &= String.Format("{0},", SqlInsert(""))
                SQLExec &= String.Format("{0})", SqlInsert(""))
                AdoConn1.objCmd.CommandText = SQLExec
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Adds the line cost to the document total written to TBB014.C04 later.
                d24844 += SumCalcShareCost
            Next


            Dim S As String = ""
            S = "b.A01={0} and b.A02={1} and a.C05 <> b.C05 and b.C05 <> 0"
            S = String.Format(S, SqlInsert(GetNOHID), SqlInsert("A"))
            ' For products on this document whose new unit cost is nonzero and differs from the
            ' current TBA011.C05, the SET list copies a.C05 into a.C10 before replacing a.C05 with
            ' the new cost.
            SQLExec = Ft_Update_Join("TBA011", "TBB015", "a.C10=a.C05,a.C05=b.C05", "a.A01=b.C01", S)
            AdoConn1.objCmd.CommandText = SQLExec
            AdoConn1.objCmd.ExecuteNonQuery()
            ' Only fills TBA011.C34 from the new cost where it is still 0, so a value already set
            ' stays.
            S = "b.A01={0} and b.A02={1} and a.C34=0"
            S = String.Format(S, SqlInsert(GetNOHID), SqlInsert("A"))
            SQLExec = Ft_Update_Join("TBA011", "TBB015", "a.C34=b.C05", "a.A01=b.C01", S)
            AdoConn1.objCmd.CommandText = SQLExec
            AdoConn1.objCmd.ExecuteNonQuery()

            Dim 製造費用 As Double = 0.0
            ' Each order fee row becomes a TBB014S line, and its amount is added to the fee total.
            For Each drFee As DataRow In dt.Rows
                ckbit = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                製造費用 += CDBL_X(drFee("C02") & "")
                SQLExec = " insert into TBB014S(" & ckbit & ") values ("
                SQLExec &= SqlInsert(GetNOHID, False) & ","
                SQLExec &= SqlInsert("A", False) & ","
                SQLExec &= SqlInsert(drFee("A03") & "", True) & ","
                SQLExec &= SqlInsert(drFee("C01") & "") & ", "
                SQLExec &= SqlInsert(drFee("C02") & "", True) & ", "
                ' Currency and rate are fixed, and the amount fills the local subtotal column.
                SQLExec &= SqlInsert("NTD") & ", " '幣別
                SQLExec &= SqlInsert("1", True) & ", " '匯率
                SQLExec &= SqlInsert("0", True) & ", " '未稅本幣
                SQLExec &= SqlInsert(drFee("C02") & "", True) & ", " '本幣小計
                SQLExec &= SqlInsert("0", True) & ", " '本幣單價
                SQLExec &= SqlInsert(drFee("C08") & "") & ", "
                SQLExec &= String.Format("{0}, ", SqlInsert(""))
                SQLExec &= String.Format("{0})", SqlInsert(""))
                AdoConn1.objCmd.CommandText = SQLExec
                AdoConn1.objCmd.ExecuteNonQuery()
            Next


            ' The header total is written only after all lines are in, since d24844 is final only
            ' then.
            SbSql.Clear()
            SbSql.AppendLine("Update TBB014 Set")
            SbSql.AppendLine(String.Format("C04={0}", SqlInsert(d24844.ToString, True)))

            ' Fee fields are written only when fees exist; otherwise C12 and C30 keep what the
            ' insert gave them.
            If 製造費用 <> 0.0 Then
                SbSql.AppendLine(String.Format(",C12={0}", SqlInsert(製造費用.ToString, True)))
                SbSql.AppendLine(String.Format(",C30={0}", SqlInsert("Y")))
            End If

            SbSql.AppendLine(String.Format("where A01={0}", SqlInsert(GetNOHID)))
            SbSql.AppendLine(String.Format("And A02={0}", SqlInsert("A")))
            AdoConn1.objCmd.CommandText = SbSql.ToString
            AdoConn1.objCmd.ExecuteNonQuery()
            '資料加工、成本試算
            If 製造費用 <> 0.0 Then
                ' Spreads the fee total over the document only when there are fees.
                If pri_Bom_gb1Average(AdoConn1, 製造費用, GetNOHID, errmsg) = False Then
                    Err.Description = errmsg
                    Err.Raise(1)
                End If
            End If
            ' A False result with an empty errmsg does not stop the run; only a message makes it
            ' fail.
            If fun_BOM領料處理(AdoConn1, GetNOHID2, dh.Rows(0)("C09") & "", by製造日期, errmsg) = False Then
                If errmsg <> "" Then
                    Err.Description = errmsg
                    Err.Raise(1)
                End If
            End If

            ' Same rule for the assembly receipt step, which uses the order's C32 value.
            If fun_BOM組裝入庫處理(AdoConn1, GetNOHID, dh.Rows(0)("C32") & "", by製造日期, errmsg) = False Then
                If errmsg <> "" Then
                    Err.Description = errmsg
                    Err.Raise(1)
                End If
            End If

            ' Writes both document numbers and the date back to the order and sets C06 to "Y",
            ' which the check near the start reads to block reprocessing.
            SbSql.Clear()
            SbSql.AppendLine("Update TBB163 Set")
            SbSql.AppendLine(String.Format("C33={0},", SqlInsert(GetNOHID2)))
            SbSql.AppendLine(String.Format("C34={0},", SqlInsert(GetNOHID)))
            SbSql.AppendLine(String.Format("C21={0},", SqlInsert(by製造日期)))
            SbSql.AppendLine(String.Format("C06={0}", SqlInsert("Y")))
            SbSql.AppendLine(String.Format("where A01={0}", SqlInsert(by工單單號)))
            SbSql.AppendLine(String.Format("And A02={0}", SqlInsert("A")))
            AdoConn1.objCmd.CommandText = SbSql.ToString
            AdoConn1.objCmd.ExecuteNonQuery()


            Return True
        Catch ex As Exception
            ' Whatever raised, whether Err.Raise or a database exception, its message reaches the
            ' caller here.
            referrmsg = Err.Description
            Return False
        End Try
    End Function

End Module
