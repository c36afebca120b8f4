' Refreshes the after-sale tracking status of the customer on the current repeater row, handles
' this form's help, link and panel buttons, and builds a sales summary per time period, warehouse
' and item or item type. The tracking refresh counts open service and item follow-ups for one
' customer and writes a short status text into every matching row of mydt1. The summary function
' works in two SQL stages through two scratch tables. The first table holds per-warehouse sales
' joined with stock figures, and the second holds the grouped result with shortage, replenishment
' and ratio columns computed in place. Both scratch tables are dropped before and after each run,
' so calls must not overlap on the same connection.
Imports MessagingToolkit.QRCode.Codec
Imports System.Text.RegularExpressions
Imports EZTSlogic.ClassDB
Imports System.Text
Imports System.Data.OleDb
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_App
Imports DorroVia.Fun_Auto
Imports EZInvoice.ClsPrintEnum
Imports EZInvoice.InvoiceMain
Imports NPOI.SS.UserModel

Partial Public Class frmCustMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' No Handles clause ties this to lkTrack in the code shown. The customer id read from LKPID on
    ''' the current repeater item drives both the tracking dialog and the status refresh.
    ''' </summary>
    Private Sub lkTrack_Click(sender As Object, e As EventArgs)
        ' Nothing happens when the current row's tracking link shows no text.
        If DataRepeater1.CurrentItem.Controls(lkTrack.Name).Text.Trim <> "" Then
            Dim f1 As New frmCusomer
            f1.Owner = Me
            f1.sale_text = fw("需追蹤顧客")
            ' The form is closed and disposed as soon as gHelp_Show returns, and the query below
            ' then re-reads the tracking tables for the same customer.
            f1.gHelp_Show(DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim, "track")
            f1.Close()
            f1.Dispose()

            Dim sSQL As String = ""
            Dim amsg As String = ""

            ' InvariantCulture keeps the "/" separators whatever the regional settings are.
            ' Today's date is then compared to each due date through Sql2Date.
            Dim agl As String = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture())

            ' The repeater is disabled while querying and re-enabled in Finally, so it comes back
            ' even when the query fails.
            DataRepeater1.Enabled = False

            Try

                Dim dt As New DataTable

                ' The two halves of the UNION ALL cover service follow-ups and item follow-ups.
                ' Both keep only records with an empty C06, and the item half also needs an empty
                ' C14. The inner join limits rows to customers present in the prn_CustMain_240301
                ' table.
                sSQL = " select a.C10 as cuid,a.C05 as 應追蹤日期,a.C06 as 已追蹤"
                sSQL += " from TBB115Service a inner join " & Ft_Tb("prn_CustMain_240301") & " b on a.C10=b.cuid "
                sSQL += " where a.C06=''"
                sSQL += String.Format(" and a.C10={0}", SqlInsert(DataRepeater1.CurrentItem.Controls(LKPID.Name).Text, False))

                sSQL += " union all"

                sSQL += " select a.C10 as cuid,a.C05 as 應追蹤日期,a.C06 as 已追蹤"
                sSQL += " from TBB115Item a inner join " & Ft_Tb("prn_CustMain_240301") & " b on a.C10=b.cuid "
                sSQL += " where a.C06=''"
                sSQL += " and a.C14=''"
                sSQL += String.Format(" and a.C10={0}", SqlInsert(DataRepeater1.CurrentItem.Controls(LKPID.Name).Text, False))

                dt = AdoConn1.GetDataTable(AdoConn1, sSQL, amsg)
                If amsg.Trim <> "" Then
                    Err.Description = amsg
                    Err.Raise(1)
                End If

                Dim qnoT1 = From x1 In dt Where x1("已追蹤").ToString.Trim = "Y"
                ' A due date equal to today counts as due and an earlier one counts as overdue.
                ' Future due dates fall into neither count.
                Dim qnoT1a = From x1 In dt Where Sql2Date(x1("應追蹤日期")) = Sql2Date(agl)
                Dim qnoT1b = From x1 In dt Where Sql2Date(x1("應追蹤日期")) < Sql2Date(agl)

                Dim s0 As String = ""

                ' For example, one row due today and two overdue give "售後追蹤( 到期:1筆 過期:2筆  )". With
                ' no matching rows s0 stays empty, which clears any earlier message.
                If (qnoT1.Count > 0) Or (qnoT1a.Count > 0 Or qnoT1b.Count > 0) Then
                    s0 = "售後追蹤( "
                    If qnoT1.Count > 0 Then
                        s0 &= "已追蹤:" & qnoT1.Count.ToString & "筆"
                    End If
                    If qnoT1a.Count > 0 Then
                        s0 &= "到期:" & qnoT1a.Count.ToString & "筆 "
                    End If
                    If qnoT1b.Count > 0 Then
                        s0 &= "過期:" & qnoT1b.Count.ToString & "筆 "
                    End If

                    s0 &= " )"
                End If

                ' Every mydt1 row carrying this customer code gets the same message.
                Dim qdr1() As DataRow = mydt1.Select("顧客代號='" & DataRepeater1.CurrentItem.Controls(LKPID.Name).Text & "'")
                Dim i1 As Integer = 0
                Do While i1 <= qdr1.Length - 1
                    Dim dr1 As DataRow = qdr1(i1)
                    Dim i As Integer = 0
                    ' IndexOf maps the selected row back to its position in mydt1 so the write
                    ' goes through mydt1.Rows.
                    i = dr1.Table.Rows.IndexOf(dr1)

                    mydt1.Rows(i)("追蹤訊息") = s0
                    i1 += 1
                Loop

            Catch ex As Exception
                ' Err.Description carries the text passed to Err.Raise when the query reports an
                ' error message.
                MsgBox(Err.Description)
            Finally
                DataRepeater1.Enabled = True
            End Try
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MsgBox_fw("本功能可依各式篩選條件，找出需要再行銷的顧客，並透過Email、簡訊等方式廣告給顧客，或是記錄售後服務" & strNewLine2 & "1.請先按左上方【代入顧客】，下方會代出您篩選出顧客" & strNewLine2 & "2.您可以按左上方的【行銷下方顧客】將廣告發送給您篩選出的顧客" & strNewLine2 & "3.您可以按右下方區塊中，每位顧客的消費紀錄裡，進行售後服務的紀錄" & strNewLine2, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Each listed label's design-time text is passed through fw and replaced with the result.
    ''' </summary>
    Private Sub subfw()
        LabA1.Text = fw(LabA1.Text)
        LabA2.Text = fw(LabA2.Text)
        LabA3.Text = fw(LabA3.Text)
        LabA43.Text = fw(LabA43.Text)
        LabA5.Text = fw(LabA5.Text)

        LabB1.Text = fw(LabB1.Text)
        LabB2.Text = fw(LabB2.Text)
        LabB3.Text = fw(LabB3.Text)
        LabB4.Text = fw(LabB4.Text)
        LabB5.Text = fw(LabB5.Text)

        LabC1.Text = fw(LabC1.Text)
        LabC3.Text = fw(LabC3.Text)
        LabC4.Text = fw(LabC4.Text)
    End Sub

    ''' <summary>
    ''' This button and btnOut2 both just hide panOut.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        panOut.Visible = False
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If TextBox2.Text <> "" Then
            ' Nothing is opened when the text box is empty, and the same holds for LinkLabel1 with
            ' TextBox1.
            GetWeb(TextBox2.Text, False)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If TextBox1.Text <> "" Then
            GetWeb(TextBox1.Text, False)
        End If
    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' FrmOption opens modally with auto_index "3", so the handler returns only after it
        ' closes.
        Dim fa09 As New FrmOption
        fa09.Owner = Me
        fa09.auto_index = "3"
        fa09.ShowDialog()
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' LinkLabel6 below opens the same help topic "N13" but has no Handles clause.
        frmHelp.gHelp("N13", "", "")

    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        frmHelp.gHelp("N13", "", "")
    End Sub

    ''' <summary>
    ''' Fills refdt1 with sales between by_s_起始日 and by_s_終止日. Rows are bucketed by by_s單位 (A, B, C
    ''' or D) and grouped by item when by_s_商品代碼分類 is "I", otherwise by item type. Returns False
    ''' with referrmsg set when any step fails.
    ''' </summary>
    Private Function fun_storeItemorType(ByVal by_s單位 As String, by_s_起始日 As String, by_s_終止日 As String, by_s_商品代碼分類 As String, ByRef refdt1 As DataTable, ByRef referrmsg As String) As Boolean
        Dim ssql As String = ""
        Dim sks As New StringBuilder
        Dim amsg As String = ""
        Dim dt As New DataTable
        referrmsg = ""

        ' refdt1 is emptied before any work, so a caller sees an empty table when the function
        ' returns False.
        refdt1.Clear()
        refdt1.Reset()
        Try
            ' Old scratch tables are dropped first, because SELECT ... INTO below must create them
            ' anew.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStore_ItemTemp231219") & "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_Item231219") & "", 0, False, "")

            ssql = " select "
            ssql += " a.sDay as 日期 "
            ssql += ",a.item as 商品代號 "
            ssql += ",a.itemName as 商品名稱 "
            ssql += ",a.saleQty as 銷售數 "
            ssql += ",a.sale as 銷售金額 "
            ssql += ",round(a.saleQty * a.cost,4) as 銷售成本 "
            ssql += ",a.itemtype as 商品分類 "
            ssql += ",a.itemtypeName as 商品分類名稱 "
            ssql += ",a.whid as 倉庫代號"
            ssql += ",b.C01 as 庫存量 "
            ssql += ",b.C03 as 訂單量 "
            ssql += ",b.C04 as 採購量 "
            ssql += " into " & Ft_Tb("frmStore_ItemTemp231219") & " from "

            ' Period keys: A joins C01 with the first three characters of C02 plus "00", B is the
            ' whole C01, C its first seven characters and D its first four. For a C01 in
            ' yyyy/MM/dd form that gives day, yyyy/MM and yyyy. Any other unit leaves the inner
            ' SELECT unopened, so the statement fails and the function returns False.
            Select Case by_s單位
                Case "A"
                    ssql += "(( Select a.C01+' '+left(a.C02,3)+'00' as sDay"
                Case "B"
                    ssql += "((Select a.C01 as sDay"
                Case "C"
                    ssql += "((Select left(a.C01,7) as sDay"
                Case "D"
                    ssql += "((Select left(a.C01,4) as sDay"
            End Select

            ssql += ",b.C01 as item,c.C01 as itemName,sum(b.C02) as saleQty "

            ssql += " ,sum(b.C04) as sale "

            ' A single cost per group is taken with max, and the outer query multiplies it by the
            ' summed quantity, rounded to 4 places.
            ssql += " ,max(c.C34) as cost "


            ssql += " ,c.C04 as itemtype "
            ssql += " ,d.C01 as itemtypeName "
            ssql += " ,a.C43 as whid "

            ' TBB009 header rows join their TBB011 lines on A01. The item master TBA011 and the
            ' type table TBA013 are left-joined, so lines with unknown items still count, with
            ' null names.
            ssql += " from (((TBB009 a inner join TBB011 b on a.A01=b.A01)  "

            ssql += " left join TBA011 c on b.C01=c.A01) "
            ssql += " left join TBA013 d on c.C04=d.A01)"
            ssql += " where a.C01 between '" & Replace(by_s_起始日, "'", "''") & "' and '" & Replace(by_s_終止日, "'", "''") & "'"
            ' Each GROUP BY repeats its SELECT expression without the trailing "00" literal, which
            ' adds nothing to the grouping.
            Select Case by_s單位
                Case "A"
                    ssql += " group by a.C01+' '+left(a.C02,3)"
                Case "B"
                    ssql += " group by a.C01"
                Case "C"
                    ssql += " group by left(a.C01,7)"
                Case "D"
                    ssql += " group by left(a.C01,4)"
            End Select
            ' Warehouse a.C43 is a grouping key, so the same item sold from two warehouses yields
            ' two rows.
            ssql += ",b.C01,c.C01,c.C04,d.C01,a.C43) a  "

            ' Stock, order and purchase quantities come from TBB005 matched on both item and
            ' warehouse. Where no stock row exists these stay null.
            ssql += " left join TBB005 b on a.item=b.A01 and a.whid = b.A03) "
            AdoConn1.objCmd.CommandText = ssql
            AdoConn1.objCmd.ExecuteNonQuery()

            If by_s_商品代碼分類 = "I" Then
                ssql = " select 日期,倉庫代號,"
                ssql += " 商品代號 as 代號,商品名稱 as 名稱 "
                ssql += ",sum(銷售成本) as 銷售成本 "
                ssql += ",sum(銷售數) as 銷售數 "
                ssql += ",sum(銷售金額) as 銷售金額 "
                ssql += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                ssql += ",sum(庫存量) as 庫存量 "
                ssql += ",sum(訂單量) as 訂單量 "
                ssql += ",sum(採購量) as 採購量 "
                ' These five columns are filled from sum(採購量) only so that SELECT INTO creates
                ' them. The first update after the branch sets them all to 0.
                ssql += ",sum(採購量) as 缺貨 "
                ssql += ",sum(採購量) as 補貨量 "
                ssql += ",sum(採購量) as 銷售量比 "
                ssql += ",sum(採購量) as 銷售額比 "
                ssql += ",sum(採購量) as 毛利比 "

                ssql += " into " & Ft_Tb("frmStor_Item231219") & " from " & Ft_Tb("frmStore_ItemTemp231219")
                ssql += " group by 日期,倉庫代號,商品代號,商品名稱 "

                AdoConn1.objCmd.CommandText = ssql
                AdoConn1.objCmd.ExecuteNonQuery()


                ' A second set of rows with an empty warehouse code sums every warehouse per
                ' period and item, giving an all-warehouse total beside the per-warehouse rows.
                ssql = " insert into " & Ft_Tb("frmStor_Item231219")
                ssql += " select 日期,'' as 倉庫代號,"
                ssql += " 商品代號 as 代號,商品名稱 as 名稱 "
                ssql += ",sum(銷售成本) as 銷售成本 "
                ssql += ",sum(銷售數) as 銷售數 "
                ssql += ",sum(銷售金額) as 銷售金額 "
                ssql += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                ssql += ",sum(庫存量) as 庫存量 "
                ssql += ",sum(訂單量) as 訂單量 "
                ssql += ",sum(採購量) as 採購量 "
                ssql += ",sum(採購量) as 缺貨 "
                ssql += ",sum(採購量) as 補貨量 "
                ssql += ",sum(採購量) as 銷售量比 "
                ssql += ",sum(採購量) as 銷售額比 "
                ssql += ",sum(採購量) as 毛利比 "
                ssql += " from " & Ft_Tb("frmStore_ItemTemp231219")
                ssql += " group by 日期,商品代號,商品名稱 "
                AdoConn1.objCmd.CommandText = ssql
                AdoConn1.objCmd.ExecuteNonQuery()

                ' For the all-warehouse item rows, the stock, order and purchase figures are
                ' overwritten from the Ft_TBB5Sum source joined on item code. The per-warehouse
                ' rows keep their TBB005 values.
                ssql = Ft_Update_Join(Ft_Tb("frmStor_Item231219"), CStr(Ft_TBB5Sum(False)), "a.庫存量=b.C01,a.訂單量=b.C03,a.採購量=b.C04", "a.代號=b.A01", "a.倉庫代號=''")
                AdoConn1.objCmd.CommandText = ssql
                AdoConn1.objCmd.ExecuteNonQuery()
            Else


                ssql = " select 日期,倉庫代號,"
                ssql += " 商品分類 as 代號,商品分類名稱 as 名稱 "
                ssql += ",sum(銷售成本) as 銷售成本 "
                ssql += ",sum(銷售數) as 銷售數 "
                ssql += ",sum(銷售金額) as 銷售金額 "
                ssql += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                ssql += ",sum(庫存量) as 庫存量 "
                ssql += ",sum(訂單量) as 訂單量 "
                ssql += ",sum(採購量) as 採購量 "
                ssql += ",sum(採購量) as 缺貨 "
                ssql += ",sum(採購量) as 補貨量 "
                ssql += ",sum(採購量) as 銷售量比 "
                ssql += ",sum(採購量) as 銷售額比 "
                ssql += ",sum(採購量) as 毛利比 "

                ssql += " into " & Ft_Tb("frmStor_Item231219") & " from " & Ft_Tb("frmStore_ItemTemp231219")
                ssql += " group by 日期,倉庫代號,商品分類,商品分類名稱 "

                AdoConn1.objCmd.CommandText = ssql
                AdoConn1.objCmd.ExecuteNonQuery()


                ' The item-type branch adds the same all-warehouse rows but has no stock
                ' overwrite, so those figures stay summed across warehouses.
                ssql = " insert into " & Ft_Tb("frmStor_Item231219")
                ssql += " select 日期,'' as 倉庫代號,"
                ssql += " 商品分類 as 代號,商品分類名稱 as 名稱 "
                ssql += ",sum(銷售成本) as 銷售成本 "
                ssql += ",sum(銷售數) as 銷售數 "
                ssql += ",sum(銷售金額) as 銷售金額 "
                ssql += ",(sum(銷售金額)-sum(銷售成本)) as 毛利 "
                ssql += ",sum(庫存量) as 庫存量 "
                ssql += ",sum(訂單量) as 訂單量 "
                ssql += ",sum(採購量) as 採購量 "
                ssql += ",sum(採購量) as 缺貨 "
                ssql += ",sum(採購量) as 補貨量 "
                ssql += ",sum(採購量) as 銷售量比 "
                ssql += ",sum(採購量) as 銷售額比 "
                ssql += ",sum(採購量) as 毛利比 "
                ssql += " from " & Ft_Tb("frmStore_ItemTemp231219")
                ssql += " group by 日期,商品分類,商品分類名稱 "

                AdoConn1.objCmd.CommandText = ssql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If


            sks.Clear()

            ' These updates must run in this order. With stock 5, orders 12 and purchases 3, 缺貨
            ' becomes -7, 補貨量 becomes -7+3=-4, and both are then negated to 7 and 4. A positive
            ' 缺貨, where stock exceeds orders, is zeroed first, so 補貨量 stays 0 unless purchases are
            ' negative.
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 補貨量=0,銷售量比=0,銷售額比=0 ,毛利比=0,缺貨=0  ")
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=庫存量-訂單量 ")
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=0 where 缺貨>0 ")
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 補貨量=缺貨+採購量 where 缺貨+採購量 < 0 ")
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 缺貨=-1*缺貨 where 缺貨<0 ")
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 補貨量=-1*補貨量 where 補貨量<0 ")
            ' The margin ratio is a percentage: 毛利 30 on 銷售金額 120 gives 0.25×100=25. Rows with
            ' zero sales or no positive margin keep 0.
            sks.AppendLine(" update " & Ft_Tb("frmStor_Item231219") & " set 毛利比=round(毛利/銷售金額,4)*100 where 銷售金額<>0 and 毛利>0")

            Exec_SqlMSAC(AdoConn1, sks, False, Nothing, Nothing)


            dt.Clear()
            dt.Reset()
            ' Totals are taken per period and warehouse code, and the empty code forms its own
            ' group. All-warehouse rows are therefore compared only with each other.
            ssql = " select 日期,倉庫代號,sum(銷售數) as 總數,sum(銷售金額) as 總額 from " & Ft_Tb("frmStor_Item231219") & " group by 日期,倉庫代號"
            dt = AdoConn1.GetDataTable(AdoConn1, ssql, amsg)
            If amsg.Trim <> "" Then
                Err.Description = amsg
                Err.Raise(1)
            End If

            sks.Clear()

            For i = 0 To dt.Rows.Count - 1
                Dim s_總數 As String = CDBL_X(dt.Rows(i)("總數"))
                Dim s_總額 As String = CDBL_X(dt.Rows(i)("總額"))

                ' Zero totals are skipped so no division by zero reaches the database, and those
                ' rows keep a ratio of 0. An item selling 30 of a group total of 120 gets 25.
                If CDBL_X(s_總數) <> 0 Then
                    ssql = " Update " & Ft_Tb("frmStor_Item231219") & " set 銷售量比=round(銷售數/" & s_總數 & ", 4)*100 "
                    ssql &= String.Format(" where 日期={0}", SqlInsert(dt.Rows(i)("日期"), False))
                    ssql &= String.Format(" and 倉庫代號={0}", SqlInsert(dt.Rows(i)("倉庫代號"), False))
                    sks.AppendLine(ssql)
                End If
                If CDBL_X(s_總額) <> 0 Then
                    ssql = " Update " & Ft_Tb("frmStor_Item231219") & " set 銷售額比=round(銷售金額/" & s_總額 & ", 4)*100  "
                    ssql &= String.Format(" where 日期={0}", SqlInsert(dt.Rows(i)("日期"), False))
                    ssql &= String.Format(" and 倉庫代號={0}", SqlInsert(dt.Rows(i)("倉庫代號"), False))
                    sks.AppendLine(ssql)
                End If

                ' The progress label refreshes on every third row (0, 3, 6, …), and DoEvents lets
                ' it repaint during the loop.
                If i Mod 3 = 0 Then
                    If by_s_商品代碼分類 = "I" Then
                        lblloading.Text = "銷售商品資料處理中..." & (i + 1).ToString & "/" & dt.Rows.Count
                        Application.DoEvents()
                    Else
                        lblloading.Text = "銷售商品分類資料處理中..." & (i + 1).ToString & "/" & dt.Rows.Count
                        Application.DoEvents()
                    End If

                End If
            Next

            ' The ratio updates gathered in sks all run together in one call after the loop.
            Exec_SqlMSAC(AdoConn1, sks, False, Nothing, Nothing)
            If by_s_商品代碼分類 = "I" Then
                lblloading.Text = "銷售商品資料處理完成..."
                Application.DoEvents()
            Else
                lblloading.Text = "銷售商品分類資料處理完成..."
                Application.DoEvents()
            End If

            ' Outside Access, quantities, amounts and shortages pass through Ft_Round and the
            ' three ratios are rounded to 2 places. In both cases stock and order quantities are
            ' left out of the result.
            Select Case PubDBType
                Case "ACCESS"
                    ssql = " select 日期,倉庫代號,"
                    ssql += "  代號, 名稱 "
                    ssql += ", 銷售成本 "
                    ssql += ", 銷售數 "
                    ssql += ", 銷售金額 "
                    ssql += ", 毛利 "
                    ssql += ", 缺貨 "
                    ssql += ", 採購量 "
                    ssql += ", 補貨量 "
                    ssql += ", 銷售量比 "
                    ssql += ", 銷售額比 "
                    ssql += ", 毛利比 "

                Case Else
                    ssql = " select 日期,倉庫代號,"
                    ssql += "  代號, 名稱 "
                    ssql += ", 銷售成本 "
                    ssql += "," & Ft_Round("銷售數") & " as 銷售數"
                    ssql += "," & Ft_Round("銷售金額") & " as 銷售金額"
                    ssql += "," & Ft_Round("毛利") & " as 毛利"
                    ssql += "," & Ft_Round("缺貨") & " as 缺貨"
                    ssql += ", 採購量 "
                    ssql += "," & Ft_Round("補貨量") & " as 補貨量"
                    ssql += "," & Ft_Round("銷售量比", 2) & " as 銷售量比"
                    ssql += "," & Ft_Round("銷售額比", 2) & " as 銷售額比"
                    ssql += "," & Ft_Round("毛利比", 2) & " as 毛利比"
            End Select

            ssql += " from " & Ft_Tb("frmStor_Item231219")

            ' refdt1 is replaced by the table returned here, not filled in place.
            refdt1 = AdoConn1.GetDataTable(AdoConn1, ssql, amsg)
            If amsg.Trim <> "" Then
                Err.Description = amsg
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Err.Description holds either the text given to Err.Raise or the caught exception's
            ' message.
            referrmsg = Err.Description
            Return False
        Finally
            ' Both scratch tables are dropped on success and on failure.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStore_ItemTemp231219") & "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("frmStor_Item231219") & "", 0, False, "")
        End Try
        ' This is reached only when no step threw, because Catch has already returned False.
        Return True
    End Function


End Class
