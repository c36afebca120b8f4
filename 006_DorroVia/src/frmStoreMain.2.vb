' Builds a store sales analysis for a date range, either per item or per item category, by staging
' SQL results in two work tables and returning the final rows in a DataTable. Sales header and
' detail rows are grouped by a period key and joined to per-warehouse stock. They are then
' regrouped into one row per warehouse plus one all-warehouse row whose warehouse code is an empty
' string. Batched updates derive shortage, replenishment, margin ratio and each row's share of its
' period's quantity and amount. The work tables are dropped before the work starts and again in
' Finally, and a failure is reported through the Boolean result and the message argument.
Imports System.Text

Partial Public Class frmStoreMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' by_s單位 picks the period key (A, B, C or D) and by_s_商品代碼分類 picks per-item rows when it is
    ''' "I" and per-category rows otherwise. refdt1 must not be Nothing, because it is cleared
    ''' before the Try. On success it is replaced by the result table; on failure it stays empty and
    ''' the error text is in referrmsg.
    ''' </summary>
    Private Function fun_storeItemorType(by_s單位 As String, by_s_起始日 As String, by_s_終止日 As String, by_s_商品代碼分類 As String, ByRef refdt1 As DataTable, ByRef referrmsg As String) As Boolean
        Dim sqlstr As String = ""
        ' Collects several statements so each batch is sent to Exec_SqlMSAC in a single call.
        Dim sqlstr1 As New Text.StringBuilder
        Dim RetStr As String = ""
        Dim dt1 As New DataTable
        referrmsg = ""
        refdt1.Clear()
        refdt1.Reset()
        Try
            ' SELECT INTO needs a target table that does not yet exist, so work tables left from
            ' an earlier run are dropped first.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStore_ItemTemp231219"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_Item231219"), 0, False, "")
            '商品分類統計
            sqlstr = " select "              '日期	倉庫代號	代號	名稱	銷售成本	銷售數	銷售金額	毛利	庫存量	訂單量	採購量	缺貨	補貨量	銷售量比	銷售額比	毛利比
            sqlstr += " a.sDay as 日期 "
            sqlstr += ",a.item as 商品代號 "
            sqlstr += ",a.itemName as 商品名稱 "
            sqlstr += ",a.saleQty as 銷售數 "
            sqlstr += ",a.sale as 銷售金額 "
            ' Unit cost is max(c.C34) from the inner group, so 3 sold at a cost of 12.5 gives a
            ' sales cost of 37.5.
            sqlstr += ",round(a.saleQty * a.cost,4) as 銷售成本 "
            sqlstr += ",a.itemtype as 商品分類 "
            sqlstr += ",a.itemtypeName as 商品分類名稱 "
            sqlstr += ",a.whid as 倉庫代號"
            sqlstr += ",b.C01 as 庫存量 "
            sqlstr += ",b.C03 as 訂單量 "
            sqlstr += ",b.C04 as 採購量 "
            sqlstr += " into " & Ft_Tb("frmStore_ItemTemp231219") & " from "
            '單位A->日B->月C->年D 
            Select Case by_s單位
                Case "A"
                    sqlstr += "(( Select a.C01+' '+left(a.C02,3)+'00' as sDay"

                Case "B"
                    sqlstr += "((Select a.C01 as sDay"

                Case "C"
                    sqlstr += "((Select left(a.C01,7) as sDay"
                Case "D"
                    sqlstr += "((Select left(a.C01,4) as sDay"
            End Select
            sqlstr += ",b.C01 as item,c.C01 as itemName,sum(b.C02) as saleQty "
            sqlstr += " ,sum(b.C04) as sale "
            sqlstr += " ,max(c.C34) as cost "
            sqlstr += " ,c.C04 as itemtype "
            sqlstr += " ,d.C01 as itemtypeName "
            sqlstr += " ,a.C43 as whid "
            sqlstr += " from (((TBB009 a inner join TBB011 b on a.A01=b.A01)  "
            sqlstr += " left join TBA011 c on b.C01=c.A01) "
            sqlstr += " left join TBA013 d on c.C04=d.A01)"
            ' Single quotes in the range bounds are doubled so they stay inside the SQL string
            ' literals.
            sqlstr += " where a.C01 between '" & Replace(by_s_起始日, "'", "''") & "' and '" & Replace(by_s_終止日, "'", "''") & "'"
            Select Case by_s單位
                Case "A"
                    ' The constant '00' suffix is left out here, which does not change how rows
                    ' group.
                    sqlstr += " group by a.C01+' '+left(a.C02,3)"
                Case "B"
                    sqlstr += " group by a.C01"

                Case "C"
                    sqlstr += " group by left(a.C01,7)"
                Case "D"
                    sqlstr += " group by left(a.C01,4)"
            End Select
            sqlstr += ",b.C01,c.C01,c.C04,d.C01,a.C43) a  "
            ' The left join keeps items that have no TBB005 row for their warehouse. Their stock,
            ' order and purchase columns stay null.
            sqlstr += " left join TBB005 b on a.item=b.A01 and a.whid = b.A03) "
            AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
            AdoConn1.objCmd.ExecuteNonQuery()


            ' Each branch first writes one row per date and warehouse, then appends rows with an
            ' empty warehouse code that total every warehouse. The columns from 缺貨 to 毛利比 are
            ' filled from 採購量 only to create them, since they are all overwritten later.
            If by_s_商品代碼分類 = "I" Then
                sqlstr = " select 日期,倉庫代號,"    '日期	倉庫代號	代號	名稱	銷售成本	銷售數	銷售金額	毛利	庫存量	訂單量	採購量	缺貨	補貨量	銷售量比	銷售額比	毛利比
                sqlstr += " 商品代號 as 代號,商品名稱 as 名稱 "
                sqlstr += ",sum(銷售成本) as 銷售成本 "
                sqlstr += ",sum(銷售數) as 銷售數 "
                sqlstr += ",sum(銷售金額) as 銷售金額 "
                sqlstr += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                sqlstr += ",sum(庫存量) as 庫存量 "
                sqlstr += ",sum(訂單量) as 訂單量 "
                sqlstr += ",sum(採購量) as 採購量 "
                sqlstr += ",sum(採購量) as 缺貨 "
                sqlstr += ",sum(採購量) as 補貨量 "
                sqlstr += ",sum(採購量) as 銷售量比 "
                sqlstr += ",sum(採購量) as 銷售額比 "
                sqlstr += ",sum(採購量) as 毛利比 "
                sqlstr += " into " & Ft_Tb("frmStor_Item231219") & " from " & Ft_Tb("frmStore_ItemTemp231219")
                sqlstr += " group by 日期,倉庫代號,商品代號,商品名稱 "
                AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                AdoConn1.objCmd.ExecuteNonQuery()

                sqlstr = " insert into " & Ft_Tb("frmStor_Item231219")
                sqlstr += " select 日期,'' as 倉庫代號,"    '日期	倉庫代號	代號	名稱	銷售成本	銷售數	銷售金額	毛利	庫存量	訂單量	採購量	缺貨	補貨量	銷售量比	銷售額比	毛利比
                sqlstr += " 商品代號 as 代號,商品名稱 as 名稱 "
                sqlstr += ",sum(銷售成本) as 銷售成本 "
                sqlstr += ",sum(銷售數) as 銷售數 "
                sqlstr += ",sum(銷售金額) as 銷售金額 "
                sqlstr += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                sqlstr += ",sum(庫存量) as 庫存量 "
                sqlstr += ",sum(訂單量) as 訂單量 "
                sqlstr += ",sum(採購量) as 採購量 "
                sqlstr += ",sum(採購量) as 缺貨 "
                sqlstr += ",sum(採購量) as 補貨量 "
                sqlstr += ",sum(採購量) as 銷售量比 "
                sqlstr += ",sum(採購量) as 銷售額比 "
                sqlstr += ",sum(採購量) as 毛利比 "
                sqlstr += " from " & Ft_Tb("frmStore_ItemTemp231219")
                sqlstr += " group by 日期,商品代號,商品名稱 "
                AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                AdoConn1.objCmd.ExecuteNonQuery()
                ' For the all-warehouse item rows, stock, order and purchase quantities are
                ' replaced by TBB005 totals across all warehouses. The warehouse-level sums only
                ' cover warehouses that had sales. The update joins on item code and is limited to
                ' rows whose warehouse code is an empty string.
                If PubDBType = "MSSQL" Then
                    sqlstr = Ft_Update_Join(Ft_Tb("frmStor_Item231219"), Ft_TBB5Sum(False), "a.庫存量=b.C01,a.訂單量=b.C03,a.採購量=b.C04", "a.代號=b.A01", "a.倉庫代號=''")
                    AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                    AdoConn1.objCmd.ExecuteNonQuery()
                Else
                    '先分組加總再匯入
                    Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_ItemInvQty240229"), 0, False, "")
                    sqlstr = "select A01,"
                    sqlstr += Ft_IIF_ISnull_Sum("C01") & " as C01,"
                    sqlstr += Ft_IIF_ISnull_Sum("C03") & " as C03,"
                    sqlstr += Ft_IIF_ISnull_Sum("C04") & " as C04,"
                    sqlstr += Ft_IIF_ISnull_Sum("C05") & " as C05 "
                    sqlstr += " into " & Ft_Tb("frmStor_ItemInvQty240229") & " from TBB005 Group by A01"
                    AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                    AdoConn1.objCmd.ExecuteNonQuery()

                    sqlstr = Ft_Update_Join(Ft_Tb("frmStor_Item231219"), Ft_Tb("frmStor_ItemInvQty240229"), "a.庫存量=b.C01,a.訂單量=b.C03,a.採購量=b.C04", "a.代號=b.A01", "a.倉庫代號=''")
                    AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                    AdoConn1.objCmd.ExecuteNonQuery()

                    '刪除暫存資料表
                    Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_ItemInvQty240229"), 0, False, "")
                End If

            Else
                sqlstr = " select 日期,倉庫代號,"
                sqlstr += " 商品分類 as 代號,商品分類名稱 as 名稱 "
                sqlstr += ",sum(銷售成本) as 銷售成本 "
                sqlstr += ",sum(銷售數) as 銷售數 "
                sqlstr += ",sum(銷售金額) as 銷售金額 "
                sqlstr += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                sqlstr += ",sum(庫存量) as 庫存量 "
                sqlstr += ",sum(訂單量) as 訂單量 "
                sqlstr += ",sum(採購量) as 採購量 "
                sqlstr += ",sum(採購量) as 缺貨 "
                sqlstr += ",sum(採購量) as 補貨量 "
                sqlstr += ",sum(採購量) as 銷售量比 "
                sqlstr += ",sum(採購量) as 銷售額比 "
                sqlstr += ",sum(採購量) as 毛利比 "
                sqlstr += " into " & Ft_Tb("frmStor_Item231219") & " from " & Ft_Tb("frmStore_ItemTemp231219")
                sqlstr += " group by 日期,倉庫代號,商品分類,商品分類名稱 "
                AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                AdoConn1.objCmd.ExecuteNonQuery()
                sqlstr = " insert into " & Ft_Tb("frmStor_Item231219")
                sqlstr += " select 日期,'' as 倉庫代號,"
                sqlstr += " 商品分類 as 代號,商品分類名稱 as 名稱 "
                sqlstr += ",sum(銷售成本) as 銷售成本 "
                sqlstr += ",sum(銷售數) as 銷售數 "
                sqlstr += ",sum(銷售金額) as 銷售金額 "
                sqlstr += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                sqlstr += ",sum(庫存量) as 庫存量 "
                sqlstr += ",sum(訂單量) as 訂單量 "
                sqlstr += ",sum(採購量) as 採購量 "
                sqlstr += ",sum(採購量) as 缺貨 "
                sqlstr += ",sum(採購量) as 補貨量 "
                sqlstr += ",sum(採購量) as 銷售量比 "
                sqlstr += ",sum(採購量) as 銷售額比 "
                sqlstr += ",sum(採購量) as 毛利比 "
                sqlstr += " from " & Ft_Tb("frmStore_ItemTemp231219")
                sqlstr += " group by 日期,商品分類,商品分類名稱 "
                AdoConn1.objCmd.CommandText = sqlstr '執行輸入商品餘額 Sql 
                AdoConn1.objCmd.ExecuteNonQuery()
            End If
            sqlstr1.Clear()
            ' The order matters. After the derived columns are zeroed, 缺貨 = stock − orders is set.
            ' Positive results become 0, and negatives are flipped, so stock 5 and orders 8 give a
            ' shortage of 3. With a purchase of 1, 補貨量 becomes 2. A null stock value leaves 缺貨
            ' null, so the later conditions skip that row.
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 補貨量=0,銷售量比=0,銷售額比=0 ,毛利比=0,缺貨=0  ")
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=庫存量-訂單量 ")
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=0 where 缺貨>0 ")
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=-1*缺貨 where 缺貨<0 ")
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 補貨量=缺貨-採購量 where 缺貨-採購量 > 0 ")
            ' A profit of 25 on sales of 100 gives 0.25, stored as 25. Rows with zero sales or no
            ' profit keep 0.
            sqlstr1.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 毛利比=round(毛利/銷售金額,4)*100 where 銷售金額<>0 and 毛利>0")
            Exec_SqlMSAC(AdoConn1, sqlstr1, False, Nothing, Nothing)

            dt1.Clear()
            dt1.Reset()
            ' Totals per date and warehouse are the denominators for the share columns.
            ' All-warehouse rows form their own group, because their warehouse code is an empty
            ' string.
            sqlstr = " select 日期,倉庫代號,sum(銷售數) as 總數,sum(銷售金額) as 總額 from " & Ft_Tb("frmStor_Item231219") & " group by 日期,倉庫代號"
            dt1 = AdoConn1.GetDataTable(AdoConn1, sqlstr, RetStr)
            ' GetDataTable reports errors through RetStr, so a non-empty value is raised to reach
            ' the Catch.
            If RetStr.Trim <> "" Then
                Err.Description = RetStr
                Err.Raise(1)
            End If
            sqlstr1.Clear()
            For i1 As Integer = 0 To dt1.Rows.Count - 1
                Dim numtot As String = CDBL_X(dt1.Rows(i1).Item("總數"))
                Dim numTotAmt As String = CDBL_X(dt1.Rows(i1).Item("總額"))
                ' A zero total would divide by zero, so that group's share stays 0. An item that
                ' sold 30 of a total of 120 gets 25.
                If CDBL_X(numtot) <> 0 Then
                    ' The total goes into the statement as literal text, and each update is queued
                    ' and runs in the single batch after the loop.
                    sqlstr = " Update " & Ft_Tb("frmStor_Item231219") & " set 銷售量比=round(銷售數/" & numtot & ", 4)*100 "
                    sqlstr += String.Format(" where 日期={0}", SqlInsert(dt1.Rows(i1).Item("日期"), False))
                    sqlstr += String.Format(" and 倉庫代號={0}", SqlInsert(dt1.Rows(i1).Item("倉庫代號"), False))
                    sqlstr1.AppendLine(sqlstr)
                End If
                If CDBL_X(numTotAmt) <> 0 Then
                    sqlstr = " Update " & Ft_Tb("frmStor_Item231219") & " set 銷售額比=round(銷售金額/" & numTotAmt & ", 4)*100  "
                    sqlstr += String.Format(" where 日期={0}", SqlInsert(dt1.Rows(i1).Item("日期"), False))
                    sqlstr += String.Format(" and 倉庫代號={0}", SqlInsert(dt1.Rows(i1).Item("倉庫代號"), False))
                    sqlstr1.AppendLine(sqlstr)
                End If
                ' The label is refreshed on every third group (0, 3, 6 …), and DoEvents lets the
                ' form repaint during the long loop.
                If i1 Mod 3 = 0 Then
                    If by_s_商品代碼分類 = "I" Then
                        lblloading.Text = "銷售商品資料處理中..." & (i1 + 1).ToString & "/" & dt1.Rows.Count
                        Application.DoEvents()
                    Else
                        lblloading.Text = "銷售商品分類資料處理中..." & (i1 + 1).ToString & "/" & dt1.Rows.Count
                        Application.DoEvents()
                    End If
                End If
            Next
            Exec_SqlMSAC(AdoConn1, sqlstr1, False, Nothing, Nothing)

            If by_s_商品代碼分類 = "I" Then
                lblloading.Text = "銷售商品資料處理完成..."
                Application.DoEvents()
            Else
                lblloading.Text = "銷售商品分類資料處理完成..."
                Application.DoEvents()
            End If

            ' Access returns the stored values as they are. Other databases round through
            ' Ft_Round, with the share and margin ratios at 2 places. Stock and order quantities
            ' only feed 缺貨 and are not returned.
            Select Case PubDBType
                Case "ACCESS"
                    sqlstr = " select 日期,倉庫代號,"    '日期	倉庫代號	代號	名稱	銷售成本	銷售數	銷售金額	毛利	庫存量	訂單量	採購量	缺貨	補貨量	銷售量比	銷售額比	毛利比
                    sqlstr += " "
                    sqlstr += " 代號, 名稱 "
                    sqlstr += ", 銷售成本 "
                    sqlstr += ", 銷售數 "
                    sqlstr += ", 銷售金額 "
                    sqlstr += ", 毛利 "
                    sqlstr += ", 缺貨 "
                    sqlstr += ", 採購量 "
                    sqlstr += ", 補貨量 "
                    sqlstr += ", 銷售量比 "
                    sqlstr += ", 銷售額比 "
                    sqlstr += ", 毛利比 "
                Case Else
                    sqlstr = " select 日期,倉庫代號,"    '日期	倉庫代號	代號	名稱	銷售成本	銷售數	銷售金額	毛利	庫存量	訂單量	採購量	缺貨	補貨量	銷售量比	銷售額比	毛利比
                    sqlstr += " "
                    sqlstr += " 代號, 名稱 "
                    sqlstr += ", 銷售成本 "
                    sqlstr += "," & Ft_Round("銷售數") & " as 銷售數"
                    sqlstr += "," & Ft_Round("銷售金額") & " as 銷售金額"
                    sqlstr += "," & Ft_Round("毛利") & " as 毛利"
                    sqlstr += "," & Ft_Round("缺貨") & " as 缺貨"
                    sqlstr += ", 採購量 "
                    sqlstr += "," & Ft_Round("補貨量") & " as 補貨量"
                    sqlstr += "," & Ft_Round("銷售量比", 2) & " as 銷售量比"
                    sqlstr += "," & Ft_Round("銷售額比", 2) & " as 銷售額比"
                    sqlstr += "," & Ft_Round("毛利比", 2) & " as 毛利比"

            End Select
            sqlstr += " from " & Ft_Tb("frmStor_Item231219")
            refdt1 = AdoConn1.GetDataTable(AdoConn1, sqlstr, RetStr)
            If RetStr.Trim <> "" Then
                Err.Description = RetStr
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' In a VB Catch block, Err holds the caught exception, so its description also carries
            ' texts raised from RetStr.
            referrmsg = Err.Description
            Return False
        Finally
            ' The work tables are dropped whether or not the function succeeds. This runs before
            ' either Return takes effect.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStore_ItemTemp231219"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_Item231219"), 0, False, "")
        End Try
        Return True
    End Function
End Class
