' Builds a customer statement report. A scratch table is created from TBB009 sales documents, then
' filled from TBB009R, TBB009L and TBB171. Each row is tagged with a Datafrom code ('0', '1', '3',
' '5') and filtered by the same date range and form filters. Rows without a customer are deleted,
' and so, optionally, are rows whose age has not passed the message-day threshold. The table is
' then read back by customer and date and filtered in memory by ComTypeIn. The kept document
' numbers, grouped by Datafrom, fetch their line details in one UNION ALL query, and both tables
' go to open_excel_cus_new3.
Imports System.Text
Imports EZTSlogic.ClassDB
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data

Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form


    '顧客請款單明細
    Private Function pri_SQL_3_顧客請款單明細(ByVal by_cTitle1 As String, ByVal by_cTitle As String, ByRef referrmsg As String) As Boolean

        ' esql collects each statement piece by piece; str is the text actually placed in the
        ' command.
        Dim esql As String = ""
        Dim str As New StringBuilder
        ' P_Dt12 receives one row per document, and P_Dt14 receives the detail lines of those same
        ' documents.
        Dim P_Dt12 As New DataTable
        Dim P_Dt14 As New DataTable
        Try


            ' The table is dropped first because step 1 uses SELECT ... INTO, which creates the
            ' table and cannot run while it still exists from an earlier run.
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")


            '--Step1  將CustomerNo Insert temp1 table ---起頭

            str.Clear()
            ' Step 1 fixes the scratch table's columns and their order. Each later INSERT ...
            ' SELECT has no column list, so it must return the same columns in the same order.
            ' Outstanding receivable is amount minus settled: C37 1000 and C38 400 give 應收未結清 600.
            ' The refund columns are zero for this source.
            esql = " Select a.A01 as 單號,a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            esql &= "b.C43 as 統編,b.C44 as 抬頭,"
            esql &= "a.C37 as 應收帳款,a.C38 as 應收已結清,(a.C37-a.C38) as 應收未結清,"
            ' A phone or fax value made only of blanks becomes an empty string; other values pass
            ' through unchanged.
            esql &= Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            esql &= Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            esql &= Ft_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            esql &= "a.C03 as Ps,"
            esql &= "0 as 應退帳款,0 as 應退已結清,0 as 應退未結清,"
            esql &= Ft_IIF_Isnull("b.C50", "0") & " as datei,"
            esql &= "'0' as Datafrom,"
            ' When f.C27 is null or empty, only the trimmed f.C02 is shown; otherwise C27, a space
            ' and the trimmed C02.
            esql &= Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            esql &= "b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address,"
            ' msgday starts as the same PuC746 value on every row. When CheckBox1 is checked, it
            ' is later replaced per customer.
            esql &= Ft_Cdbl(PuC746) & " as msgday,"
            ' Tradday and Expiredday use the identical expression, the difference between the
            ' document date and Cdays(), so they always hold the same number.
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            esql &= ",a.C25 as 儲值抵扣 "

            esql &= String.Format(" into {0} from ((TBB009 a ", Ft_Tb("prnARList_200327"))
            esql &= " left join TBA037 b on a.C04=b.A01)"
            esql &= " left join TBA007 f on a.C05=f.A01)"
            ' The range from TxtDay1 to TxtDay2 is inclusive. Each optional filter below is added
            ' only when its control holds a non-blank value.
            esql &= " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
            esql &= " and " & SqlInsert(TxtDay2.Text, False) & ""

            If Trim("" & ComType.SelectedValue) <> "" Then
                esql &= String.Format("and a.C46 ={0}", SqlInsert("" & ComType.SelectedValue, False))
            End If
            If Trim("" & ComboC05.SelectedValue) <> "" Then
                esql &= String.Format("and a.C05 ={0}", SqlInsert("" & ComboC05.SelectedValue, False))
            End If
            If txtC04.Text.Trim <> "" Then
                esql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim, False))
            End If
            If Trim(comboCustType.SelectedValue) <> "" Then
                esql &= String.Format("and b.C42 ={0}", SqlInsert("" & comboCustType.SelectedValue, False))
            End If
            If Trim("" & ComboWarehouse.SelectedValue) <> "" Then
                esql &= String.Format("and a.C43 ={0}", SqlInsert("" & ComboWarehouse.SelectedValue, False))
            End If

            ' When cKprn0 is unchecked, documents from this source whose C37 is zero or below are
            ' left out. No other source is affected by this switch.
            If Not cKprn0.Checked Then
                esql &= " and a.C37 > 0 "
            End If

            ' The keyword may match customer fields C02, C03, C07, C08 or C09, the document
            ' number, or a.C03. The parentheses keep this OR group inside the AND chain.
            If txtKW.Text.Trim <> "" Then
                esql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                esql &= Ft_Like("or", "b.C03", txtKW.Text)
                esql &= Ft_Like("or", "b.C07", txtKW.Text)
                esql &= Ft_Like("or", "b.C08", txtKW.Text)
                esql &= Ft_Like("or", "b.C09", txtKW.Text)
                esql &= Ft_Like("or", "a.A01", txtKW.Text)
                esql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            str.AppendLine(esql)
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            '待收

            '- Step2.1 "2300" 未結營收存儲值[客戶未繳納來源訂單]---起頭
            str.Clear()
            ' TBB009R rows go into the refund columns with the sign flipped, and their receivable
            ' columns are zero. For example, C37 500 and C38 200 give 應退帳款 -500, 應退已結清 -200 and
            ' 應退未結清 -300.
            esql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
            esql &= " Select a.A01 as 單號,"
            esql &= "a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            esql &= "b.C43 as 統編,b.C44 as 抬頭,"
            esql &= "0 as 應收帳款,0 as 應收已結清,0 as 應收未結清,"
            esql &= Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            esql &= Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            esql &= Ft_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            esql &= " " & Ft_Cstr("a.C03") & " as Ps,"
            esql &= "-a.C37 as 應退帳款,-a.C38 as 應退已結清,(a.C38-a.C37) as 應退未結清,"
            esql &= Ft_IIF_Isnull("b.C50", "0") & " as datei,"
            esql &= "'1' as Datafrom,"
            esql &= Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            esql &= "b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address,"
            esql &= Ft_Cdbl(PuC746) & " as msgday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"

            esql &= ",a.C25 as 儲值抵扣 "

            esql &= " from (((TBB009R a "
            esql &= " left join TBA037 b on a.C04=b.A01)"
            esql &= " left join TBB009AC c on a.C46=c.A01)"
            esql &= " left join TBA007 f on a.C05=f.A01)"
            esql &= " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
            esql &= " and " & SqlInsert(TxtDay2.Text, False) & ""
            ' These filters use the same columns as step 1, but this source has no amount
            ' condition.
            If Trim("" & ComType.SelectedValue) <> "" Then
                esql &= String.Format("and a.C46 ={0}", SqlInsert("" & ComType.SelectedValue, False))
            End If
            If Trim("" & ComboC05.SelectedValue) <> "" Then
                esql &= String.Format("and a.C05 ={0}", SqlInsert("" & ComboC05.SelectedValue, False))
            End If
            If txtC04.Text.Trim <> "" Then
                esql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim, False))
            End If
            If Trim(comboCustType.SelectedValue) <> "" Then
                esql &= String.Format("and b.C42 ={0}", SqlInsert("" & comboCustType.SelectedValue, False))
            End If
            If Trim("" & ComboWarehouse.SelectedValue) <> "" Then
                esql &= String.Format("and a.C43 ={0}", SqlInsert("" & ComboWarehouse.SelectedValue, False))
            End If
            If txtKW.Text.Trim <> "" Then
                esql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                esql &= Ft_Like("or", "b.C03", txtKW.Text)
                esql &= Ft_Like("or", "b.C07", txtKW.Text)
                esql &= Ft_Like("or", "b.C08", txtKW.Text)
                esql &= Ft_Like("or", "b.C09", txtKW.Text)
                esql &= Ft_Like("or", "a.A01", txtKW.Text)
                esql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If

            str.AppendLine(esql)
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()



            str.Clear()
            esql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))

            esql &= " Select a.A01 as 單號,"
            esql &= "a.C01 as 日期,"
            esql &= "a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            esql &= "b.C43 as 統編,b.C44 as 抬頭,"
            ' For TBB009L rows, the receivable comes from C46 and the settled part from C92; 儲值抵扣
            ' is always 0 for this source.
            esql &= "a.C46 as 應收帳款,a.C92 as 應收已結清,(a.C46-a.C92) as 應收未結清,"
            esql &= Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            esql &= Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            esql &= Ft_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            esql &= " " & Ft_Cstr("a.C03") & " as Ps,"
            esql &= "0 as 應退帳款,0 as 應退已結清,0 as 應退未結清,"
            esql &= Ft_IIF_Isnull("b.C50", "0") & " as datei,"
            esql &= "'3' as Datafrom,"
            esql &= Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            esql &= "b.C14 as Email, b.C46 as Mailno,rtrim(b.C31)+' '+ b.C15 as Address,"
            esql &= Ft_Cdbl(PuC746) & " as msgday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"

            esql &= ",0 as 儲值抵扣 "

            esql &= " from (((TBB009L a "
            esql &= " left join TBA037 b on a.C04=b.A01)"
            esql &= " left join TBB009AC c on a.C90=c.A01)"
            esql &= " left join TBA007 f on a.C05=f.A01)"
            esql &= " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
            esql &= " and " & SqlInsert(TxtDay2.Text, False) & ""
            ' Only documents with a positive C46 are taken, whatever the state of cKprn0.
            esql &= " and a.C46 > 0"
            ' In this source, ComType is compared with C90 and the warehouse with C63, instead of
            ' C46 and C43.
            If Trim("" & ComType.SelectedValue) <> "" Then
                esql &= String.Format("and a.C90 ={0}", SqlInsert("" & ComType.SelectedValue, False))
            End If
            If Trim("" & ComboC05.SelectedValue) <> "" Then
                esql &= String.Format("and a.C05 ={0}", SqlInsert("" & ComboC05.SelectedValue, False))
            End If
            If txtC04.Text.Trim <> "" Then
                esql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim, False))
            End If
            If Trim(comboCustType.SelectedValue) <> "" Then
                esql &= String.Format("and b.C42 ={0}", SqlInsert("" & comboCustType.SelectedValue, False))
            End If
            If Trim("" & ComboWarehouse.SelectedValue) <> "" Then
                esql &= String.Format("and a.C63 ={0}", SqlInsert("" & ComboWarehouse.SelectedValue, False))
            End If
            If txtKW.Text.Trim <> "" Then
                esql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                esql &= Ft_Like("or", "b.C03", txtKW.Text)
                esql &= Ft_Like("or", "b.C07", txtKW.Text)
                esql &= Ft_Like("or", "b.C08", txtKW.Text)
                esql &= Ft_Like("or", "b.C09", txtKW.Text)
                esql &= Ft_Like("or", "a.A01", txtKW.Text)
                esql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            str.AppendLine(esql)
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()


            str.Clear()
            esql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))

            esql &= " Select a.A01 as 單號,"
            ' TBB171 keeps its customer number in C02. C05N is always empty because no TBA007 join
            ' is made here.
            esql &= "a.C01 as 日期,a.C02 as 顧客編號,b.C02 as 顧客名稱,"
            esql &= "b.C43 as 統編,b.C44 as 抬頭,"
            esql &= "a.C08 as 應收帳款,a.C09 as 應收已結清,(a.C08-a.C09) as 應收未結清,"
            esql &= Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            esql &= Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            esql &= Ft_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            esql &= " " & Ft_Cstr("a.C03") & " as Ps,"
            esql &= "0 as 應退帳款,0 as 應退已結清,0 as 應退未結清,"
            esql &= Ft_IIF_Isnull("b.C50", "0") & " as datei,"
            esql &= "'5' as Datafrom,"
            esql &= "'' as C05N"
            esql &= ",b.C14 as Email, b.C46 as Mailno,rtrim(b.C31)+' '+ b.C15 as Address,"
            esql &= Ft_Cdbl(PuC746) & " as msgday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            esql &= Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            esql &= ",0 as 儲值抵扣 "

            esql &= " from (TBB171 a "
            esql &= " left join TBA037 b on a.C02=b.A01)"
            esql &= " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
            esql &= " and " & SqlInsert(TxtDay2.Text, False) & ""


            '<充值卡>條件不要顯示銷單號
            If Trim("" & ComType.SelectedValue) <> "" Then
                ' A ComType other than "00003" appends the always-false 1=0, so this source
                ' contributes no rows. With no ComType chosen, the source stays included.
                If Trim("" & ComType.SelectedValue) <> "00003" Then
                    esql &= String.Format(" and 1=0")
                End If
            End If
            ' Any ComboC05 choice likewise removes every TBB171 row.
            If Trim("" & ComboC05.SelectedValue) <> "" Then
                esql &= " and 1=0"
            End If

            If txtC04.Text.Trim <> "" Then
                esql &= String.Format("and a.C02 ={0}", SqlInsert(txtC04.Text.Trim, False))
            End If
            If Trim(comboCustType.SelectedValue) <> "" Then
                esql &= String.Format("and b.C42 ={0}", SqlInsert("" & comboCustType.SelectedValue, False))
            End If
            If Trim("" & ComboWarehouse.SelectedValue) <> "" Then
                ' Here the warehouse is compared with a.C04.
                esql &= String.Format("and a.C04 ={0}", SqlInsert("" & ComboWarehouse.SelectedValue, False))
            End If

            If txtKW.Text.Trim <> "" Then
                esql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                esql &= Ft_Like("or", "b.C03", txtKW.Text)
                esql &= Ft_Like("or", "b.C07", txtKW.Text)
                esql &= Ft_Like("or", "b.C08", txtKW.Text)
                esql &= Ft_Like("or", "b.C09", txtKW.Text)
                esql &= Ft_Like("or", "a.A01", txtKW.Text)
                esql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            str.AppendLine(esql)
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objCmd.ExecuteNonQuery()


            ' Null customer numbers are first turned into '' so that the single DELETE below
            ' removes both null and empty ones.
            esql = " update " & Ft_Tb("prnARList_200327") & " set 顧客編號='' where 顧客編號 is null"
            AdoConn1.objCmd.CommandText = esql
            AdoConn1.objCmd.ExecuteNonQuery()

            esql = " Delete from " & Ft_Tb("prnARList_200327") & " where 顧客編號=''"
            AdoConn1.objCmd.CommandText = esql
            AdoConn1.objCmd.ExecuteNonQuery()

            If CheckBox1.Checked Then
                ' msgday takes the customer's own C50 where that value is non-zero. Customers with
                ' C50 = 0 keep the PuC746 default.
                esql = Ft_Update_Join(Ft_Tb("prnARList_200327"), "TBA037", "a.msgday=b.C50", "a.顧客編號=b.A01", "b.C50 <> 0")
                AdoConn1.objCmd.CommandText = esql
                AdoConn1.objCmd.ExecuteNonQuery()

                ' This removes documents whose age has not passed the threshold. With msgday 30, a
                ' row with Tradday 20 is deleted and one with Tradday 45 is kept.
                esql = " Delete From " & Ft_Tb("prnARList_200327") & " where Tradday <=msgday"
                AdoConn1.objCmd.CommandText = esql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If


            str.Clear()
            ' Sorting by customer and then date gives the order in which the report receives the
            ' rows in P_Dt12.
            str.AppendLine("select * from " & Ft_Tb("prnARList_200327") & " order by 顧客編號,日期")
            AdoConn1.objCmd.CommandText = str.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(P_Dt12)


            Dim P_Dtx99 As New DataTable
            P_Dtx99.Clear()

            ' A keeps rows with any outstanding amount, B keeps only outstanding receivables, and
            ' C keeps only outstanding refunds. Any other value keeps every row. For example,
            ' 應收未結清 0 with 應退未結清 -300 survives A and C but not B.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    Dim T_Tab1 = P_Dt12.Copy
                    P_Dt12.Clear()
                    ' The filter runs on the DefaultView of a copy. ToTable produces a new table,
                    ' which replaces P_Dt12.
                    T_Tab1.DefaultView.RowFilter = "應收未結清 <> 0 or 應退未結清<>0"
                    P_Dt12 = T_Tab1.DefaultView.ToTable()

                Case "B"
                    Dim T_Tab1 = P_Dt12.Copy
                    P_Dt12.Clear()
                    T_Tab1.DefaultView.RowFilter = "應收未結清 <> 0 "
                    P_Dt12 = T_Tab1.DefaultView.ToTable()

                Case "C"
                    Dim T_Tab1 = P_Dt12.Copy
                    P_Dt12.Clear()
                    T_Tab1.DefaultView.RowFilter = "應退未結清 <> 0 "
                    P_Dt12 = T_Tab1.DefaultView.ToTable()
            End Select

            If P_Dt12.Rows.Count > 0 Then
                '進度條
                ProgressBar1.Maximum = P_Dt12.Rows.Count + 1
                ProgressBar1.Value = 0
                Dim StrA As New StringBuilder
                Dim StrB As New StringBuilder
                Dim StrC As New StringBuilder
                Dim StrD As New StringBuilder

                ' Each document number is quoted, followed by a comma and added to the builder for
                ' its source, e.g. 'X1','X2',. The trailing comma is cut off with Substring when
                ' the IN list is written.
                For Each row As DataRow In P_Dt12.Rows
                    If row("Datafrom") = "0" Then
                        StrA.Append(String.Format("'{0}',", row("單號").ToString, False))
                    End If
                    If row("Datafrom") = "1" Then
                        StrB.Append(String.Format("'{0}',", row("單號").ToString, False))
                    End If
                    If row("Datafrom") = "3" Then
                        StrC.Append(String.Format("'{0}',", row("單號").ToString, False))
                    End If
                    If row("Datafrom") = "5" Then
                        StrD.Append(String.Format("'{0}',", row("單號").ToString, False))
                    End If
                Next

                ' Every row carries one of the four Datafrom codes, so when rows exist at least
                ' one builder is non-empty. str is emptied here because it still holds the SELECT
                ' * text.
                If StrA.ToString.Length > 0 Or StrB.ToString.Length > 0 Or StrC.ToString.Length > 0 Or StrD.ToString.Length > 0 Then

                    str.Remove(0, str.Length)

                    If StrA.ToString.Length > 0 Then
                        ' Source 0 details come in two parts joined by UNION ALL. The first takes
                        ' TBB011 lines named from TBA011, with an optional 組合品 name looked up
                        ' through b.C17. The second takes TBB010 lines named from TBA015. Every
                        ' part must alias the same columns in the same order.
                        str.AppendLine("select a.A01 as 單號,a.A02 as 店代號,a.C31 as 未稅額,a.C32 as 稅額,a.C35 as 折扣金額 ")
                        str.AppendLine(",a.C36 as 運費,b.C01 as 產品代號,c.C01 as 產品名稱,b.C02 as 數量,b.C03 as 單價,b.C04 as 金額,b.C06 as 折扣數,'0' as Datafrom," & Ft_IIF_Isnull("d.C01", "''") & " as 組合品  from ")
                        str.AppendLine("(")
                        str.AppendLine("(")
                        str.AppendLine("(")
                        str.AppendLine("TBB009 as a")
                        str.AppendLine("inner join TBB011 as b")
                        str.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                        str.AppendLine(")")
                        str.AppendLine("inner join TBA011 as c")
                        str.AppendLine("on c.A01=b.C01")
                        str.AppendLine(")")
                        str.AppendLine("left join TBA011 as d")
                        str.AppendLine("on b.C17=d.A01")
                        str.AppendLine(")")
                        str.AppendLine(String.Format("where a.A01 in({0})", StrA.ToString.Substring(0, StrA.ToString.Length - 1), False))

                        str.AppendLine("Union All")

                        str.AppendLine("select a.A01 as 單號,a.A02 as 店代號,a.C31 as 未稅額,a.C32 as 稅額,a.C35 as 折扣金額 ")
                        str.AppendLine(",a.C36 as 運費,b.C01 as 產品代號,c.C01 as 產品名稱,b.C22 as 數量,b.C02 as 單價,b.C03 as 金額,b.C07 as 折扣數,'0' as Datafrom,'' as 組合品  from ")
                        str.AppendLine("(")
                        str.AppendLine("(")
                        str.AppendLine("TBB009 as a")
                        str.AppendLine("inner join TBB010 as b")
                        str.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                        str.AppendLine(")")
                        str.AppendLine("inner join TBA015 as c")
                        str.AppendLine("on c.A01=b.C01")
                        str.AppendLine(")")
                        str.AppendLine(String.Format("where a.A01 in({0})", StrA.ToString.Substring(0, StrA.ToString.Length - 1), False))
                    End If

                    If StrB.ToString.Length > 0 Then
                        ' UNION ALL is written only when an earlier block exists, so whichever
                        ' block comes first starts the query.
                        If str.Length > 0 Then
                            str.AppendLine("Union All")
                        End If

                        str.AppendLine("select a.A01 as 單號,a.A02 as 店代號,a.C31 as 未稅額,a.C32 as 稅額,a.C35 as 折扣金額 ")
                        str.AppendLine(",a.C36 as 運費,b.C01 as 產品代號,c.C01 as 產品名稱,b.C02 as 數量,b.C03 as 單價,b.C04 as 金額,b.C06 as 折扣數,'1' as Datafrom," & Ft_IIF_Isnull("d.C01", "''") & " as 組合品  from ")
                        str.AppendLine("(")
                        str.AppendLine("(")
                        str.AppendLine("(")
                        str.AppendLine("TBB009R as a")
                        str.AppendLine("inner join TBB011R as b")
                        str.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                        str.AppendLine(")")
                        str.AppendLine("inner join TBA011 as c")
                        str.AppendLine("on c.A01=b.C01")
                        str.AppendLine(")")
                        str.AppendLine("left join TBA011 as d")
                        str.AppendLine("on b.C17=d.A01")
                        str.AppendLine(")")
                        str.AppendLine(String.Format("where a.A01 in({0})", StrB.ToString.Substring(0, StrB.ToString.Length - 1), False))
                    End If

                    If StrC.ToString.Length > 0 Then
                        If str.Length > 0 Then
                            str.AppendLine("Union All")
                        End If

                        ' Each TBB009L document yields one synthetic '訂單訂金' line whose pre-tax
                        ' amount is C46 minus C93. For example, C46 1050 and C93 50 give 1000,
                        ' with tax 50.
                        str.AppendLine("select a.A01 as 單號,a.A02 as 店代號,(a.C46-a.C93) as 未稅額,a.C93 as 稅額,0 as 折扣金額")
                        str.AppendLine(",0 as 運費,'' as 產品代號,'訂單訂金' as 產品名稱,0 as 數量,0 as 單價,(a.C46-a.C93) as 金額,0 as 折扣數,'3' as Datafrom,'' as 組合品  from ")
                        str.AppendLine("TBB009L as a")
                        str.AppendLine(String.Format("where a.A01 in({0})", StrC.ToString.Substring(0, StrC.ToString.Length - 1), False))
                    End If


                    If StrD.ToString.Length > 0 Then
                        If str.Length > 0 Then
                            str.AppendLine("Union All")
                        End If

                        ' TBB171 detail lines come from TBB172. The store code is fixed to 'A' and
                        ' the discount to 100.
                        str.AppendLine("select a.A01 as 單號,'A' as 店代號,a.C08 as 未稅額,0 as 稅額,0 as 折扣金額")
                        str.AppendLine(",0 as 運費,'' as 產品代號,b.C01 as 產品名稱,b.C03 as 數量,b.C04 as 單價,b.C05 as 金額,100 as 折扣數,'5' as Datafrom,'' as 組合品  from ")
                        str.AppendLine("(")
                        str.AppendLine("TBB171 as a")
                        str.AppendLine("inner join TBB172 as b")
                        str.AppendLine("on a.A01=b.A01")
                        str.AppendLine(")")
                        str.AppendLine(String.Format("where a.A01 in({0})", StrD.ToString.Substring(0, StrD.ToString.Length - 1), False))
                    End If


                End If
                ' One query fetches the detail lines of all kept documents. Both tables carry 單號
                ' and Datafrom.
                AdoConn1.objCmd.CommandText = str.ToString
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(P_Dt14)


                Dim LabReport As String = ""

                ' The headers, both titles and the details are handed over; LabReport is passed
                ' empty.
                open_excel_cus_new3(P_Dt12, by_cTitle1, by_cTitle, P_Dt14, LabReport)

                If TxtC308.Visible Then
                    Dim fk1 As String = ""
                    ' With no warehouse selected, the C308 text is saved under "10010". PuC308 is
                    ' then updated so that later code reads the new value.
                    If ComboWarehouse.SelectedValue = "" Then
                        fk1 = "10010"
                    Else
                        fk1 = ComboWarehouse.SelectedValue
                    End If

                    Call UpTBA001WHM("C308", TxtC308.Text.Trim, False, fk1, False)
                    PuC308 = TxtC308.Text.Trim
                End If

            Else
                ' Raising here sends the no-data case through the same Catch as real failures.
                ' Err.Raise given no description keeps the text just set.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Inside a Catch block VB fills Err from the caught exception, so referrmsg carries
            ' the message of whatever failed.
            referrmsg = Err.Description
            Return False
        Finally
            '除臨時TABLE
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")
        End Try

        ' This line is reached only when the Try block completes, and by then Finally has already
        ' dropped the scratch table.
        Return True
    End Function


End Class
