' Builds a per-customer accounts-receivable summary and passes it to an Excel export. It stages
' document rows from four source tables into a scratch table and tags each row's origin in
' Datafrom. It then prunes those rows by the form's filters and groups them per customer into a
' totals table. When a start day is given, it repeats the staging for everything up to the
' previous day and merges those unsettled balances in as the 前期 columns. The four scratch tables
' are dropped before and after the run, and the result is filtered by ComTypeIn before export.
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when rows reached the export; on any exception, including the raised
    ''' no-data case, it returns False with referrmsg set. by_cTitle1 and by_cTitle are only
    ''' forwarded to open_excel_cus_new4, and every filter value is read straight from the form's
    ''' controls.
    ''' </summary>
    Private Function pri_SQL_4_應收帳款表統計_加前期(ByVal by_cTitle1 As String, ByVal by_cTitle As String, ByRef referrmsg As String) As Boolean
        Dim StrBuf As New System.Text.StringBuilder
        Dim StrSql As String = ""
        ' Trimmed start-day text. It decides whether the prior-period block runs and is the base
        ' from which by_D2 is derived.
        Dim by_D1 As String = TxtDay1.Text.Trim()
        ' Stays empty unless the prior-period block runs; there it holds the day before by_D1 in
        ' yyyy/MM/dd form.
        Dim by_D2 As String = ""
        Dim objRecordset1 As DataTable
        Dim Erremsg As String, recordsaffected As Long, execsqlin As String
        ' Every statement below reuses the single AdoConn1.objCmd, replacing CommandText before
        ' each ExecuteNonQuery, so statements run strictly one after another in the order written.
        Try
            '************
            '紀錄前期資料清空
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_total_220628"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_cust_220628"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_cust_total_220628"), 0, False, "")
            '************

            StrBuf.Clear()
            ' First of four source queries. It creates prnARList_200327 by SELECT INTO, so its
            ' column list and order fix the schema that the three later INSERT ... SELECT
            ' statements must match position by position, because they give no target column list.
            ' TBB009 rows are tagged Datafrom '0' and carry zero refund columns.
            StrSql = " Select a.A01 as 單號,a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
            StrSql &= "a.C37 as 應收帳款,"
            StrSql &= "a.C38 as 應收已結清,"
            ' Unsettled amount is billed minus settled, e.g. C37 1000 and C38 400 give 600.
            StrSql &= "(a.C37-a.C38) as 應收未結清,"
            ' A phone that is blank after rtrim becomes '', so blank phones compare equal when
            ' rows are grouped per customer later.
            StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            StrSql &= "a.C03 as Ps,"
            StrSql &= "0 as 應退帳款,"
            StrSql &= "0 as 應退已結清,"
            StrSql &= "0 as 應退未結清,"
            StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
            StrSql &= "'0' as Datafrom,"
            ' C05N is rtrim(f.C02) alone when f.C27 is null or empty; otherwise f.C27, a space and
            ' rtrim(f.C02).
            StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            StrSql &= "b.C14 as Email, "
            StrSql &= "b.C46 as Mailno, "
            StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
            ' msgday starts as PuC746 on every row; the CheckBox1 step further down may overwrite
            ' it per customer before using it as an age threshold.
            StrSql &= FT_Cdbl(PuC746) & " as msgday,"
            ' Tradday and Expiredday use the same FT_datediff between the document date a.C01 and
            ' Cdays(); only Tradday is read later in this function.
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            StrSql &= String.Format(" into {0} from ", Ft_Tb("prnARList_200327"))
            StrSql &= " ((TBB009 a "
            StrSql &= " left join TBA037 b on a.C04=b.A01)"
            StrSql &= " left join TBA007 f on a.C05=f.A01)"
            ' The raw TxtDay1 and TxtDay2 text goes through SqlInsert, not the trimmed by_D1;
            ' BETWEEN includes both end days.
            StrSql &= " where a.C01 between " & SqlInsert(TxtDay1.Text)
            StrSql &= " and " & SqlInsert(TxtDay2.Text) & ""
            '************
            '統編類別
            If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & ""))
            ' Each optional filter is appended only when its control holds a non-blank value; & ""
            ' turns a Nothing SelectedValue into empty text before Trim.
            If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
            If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
            ' This filter tests the joined customer column b.C42, so when it is set, rows whose
            ' customer has no TBA037 match fail the equality and drop out despite the left join.
            If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
            '銷貨倉
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
            '20120313 自訂篩選 應收帳款不為0's
            If Not cKprn0.Checked Then
                ' With cKprn0 unchecked, only TBB009 rows with a positive C37 are kept; this
                ' condition is not added to the other three sources.
                StrSql &= " and a.C37 > 0 "
            End If


            ' The keyword becomes one parenthesised OR group over customer name, phone-like
            ' columns, document number and C03, so a match in any one column keeps the row; the
            ' parentheses stop the ORs from overriding the AND chain before them.
            If txtKW.Text.Trim <> "" Then
                StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            StrBuf.AppendLine(StrSql)
            AdoConn1.objCmd.CommandText = StrBuf.ToString
            ' Any database error here jumps to Catch; Finally still drops the scratch tables.
            AdoConn1.objCmd.ExecuteNonQuery()
            '退貨
            StrBuf.Clear()
            ' Returns (TBB009R) are appended as Datafrom '1'. Receivable columns are zero and
            ' amounts go negated into the refund columns: C37 300 and C38 100 give 應退帳款 -300,
            ' 應退已結清 -100, 應退未結清 -200.
            StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
            StrSql &= " Select a.A01 as 單號,"
            StrSql &= "a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
            StrSql &= "0 as 應收帳款,"
            StrSql &= "0 as 應收已結清,"
            StrSql &= "0 as 應收未結清,"
            StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            ' C03 is passed through FT_Cstr here while the first query took a.C03 as is; the
            ' column's type was already fixed by that first SELECT INTO.
            StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
            StrSql &= "-a.C37 as 應退帳款,"
            StrSql &= "-a.C38 as 應退已結清,"
            StrSql &= "(a.C38-a.C37) as 應退未結清,"
            StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
            StrSql &= "'1' as Datafrom,"
            StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            StrSql &= "b.C14 as Email, "
            StrSql &= "b.C46 as Mailno, "
            StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
            StrSql &= FT_Cdbl(PuC746) & " as msgday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            StrSql &= " from (((TBB009R a "
            StrSql &= " left join TBA037 b on a.C04=b.A01)"
            StrSql &= " left join TBB009AC c on a.C46=c.A01)"
            StrSql &= " left join TBA007 f on a.C05=f.A01)"
            ' Same date range and filters as the sales query, but there is no C37 > 0 condition
            ' for returns.
            StrSql &= " where a.C01 between " & SqlInsert(TxtDay1.Text)
            StrSql &= " and " & SqlInsert(TxtDay2.Text) & ""
            '************
            '統編類別
            If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & ""))
            If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
            If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
            If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
            '銷貨倉
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
            If txtKW.Text.Trim <> "" Then
                StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If

            StrBuf.AppendLine(StrSql)
            AdoConn1.objCmd.CommandText = StrBuf.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            '訂金銷售
            StrBuf.Clear()
            ' Deposit sales (TBB009L) are appended as Datafrom '3', using C46 as billed and C92 as
            ' settled, and only rows with C46 above zero.
            StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
            StrSql &= " Select a.A01 as 單號,"
            StrSql &= "a.C01 as 日期,"
            StrSql &= "a.C04 as 顧客編號,b.C02 as 顧客名稱,"
            StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
            StrSql &= "a.C46 as 應收帳款,"
            StrSql &= "a.C92 as 應收已結清,"
            StrSql &= "(a.C46-a.C92) as 應收未結清,"
            StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
            StrSql &= "0 as 應退帳款,"
            StrSql &= "0 as 應退已結清,"
            StrSql &= "0 as 應退未結清,"
            StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
            StrSql &= "'3' as Datafrom,"
            StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
            StrSql &= "b.C14 as Email, "
            StrSql &= "b.C46 as Mailno,"
            StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
            StrSql &= FT_Cdbl(PuC746) & " as msgday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            StrSql &= " from (((TBB009L a "
            StrSql &= " left join TBA037 b on a.C04=b.A01)"
            StrSql &= " left join TBB009AC c on a.C90=c.A01)"
            StrSql &= " left join TBA007 f on a.C05=f.A01)"
            StrSql &= " where a.C01 between " & SqlInsert(TxtDay1.Text)
            StrSql &= " and " & SqlInsert(TxtDay2.Text) & ""
            StrSql &= " and a.C46 > 0"
            '20130213, 自訂篩選 訂金預收之結清金額為0者，勿出現
            '**************
            '統編類別
            If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C90 ={0}", SqlInsert(ComType.SelectedValue & ""))
            If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
            If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
            If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
            '銷貨倉
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C63 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
            If txtKW.Text.Trim <> "" Then
                StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            StrBuf.AppendLine(StrSql)
            AdoConn1.objCmd.CommandText = StrBuf.ToString
            AdoConn1.objCmd.ExecuteNonQuery()

            '銷退補償
            StrBuf.Clear()
            ' Compensation documents (TBB171) are appended as Datafrom '5': the customer comes
            ' from a.C02, amounts from C08 and C09, C05N is empty and only TBA037 is joined.
            StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
            StrSql &= " Select a.A01 as 單號,"
            StrSql &= "a.C01 as 日期,a.C02 as 顧客編號,b.C02 as 顧客名稱,"
            StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
            StrSql &= "a.C08 as 應收帳款,"
            StrSql &= "a.C09 as 應收已結清,"
            StrSql &= "(a.C08-a.C09) as 應收未結清,"
            StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
            StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
            StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
            StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
            StrSql &= "0 as 應退帳款,"
            StrSql &= "0 as 應退已結清,"
            StrSql &= "0 as 應退未結清,"
            StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
            StrSql &= "'5' as Datafrom,"
            StrSql &= "'' as C05N"
            StrSql &= ",b.C14 as Email, "
            StrSql &= "b.C46 as Mailno,"
            StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
            StrSql &= FT_Cdbl(PuC746) & " as msgday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            StrSql &= " from (TBB171 a "
            StrSql &= " left join TBA037 b on a.C02=b.A01)"
            StrSql &= " where a.C01 between " & SqlInsert(TxtDay1.Text)
            StrSql &= " and " & SqlInsert(TxtDay2.Text) & ""
            '統編類別 20170908 修改
            If Trim(ComType.SelectedValue & "") <> "" AndAlso Trim(ComType.SelectedValue & "") <> "00003" Then StrSql &= String.Format(" and 1=0")
            If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= " and 1=0"
            If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
            If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
            '銷貨倉
            If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))

            If txtKW.Text.Trim <> "" Then
                StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
            End If
            StrBuf.AppendLine(StrSql)
            AdoConn1.objCmd.CommandText = StrBuf.ToString
            AdoConn1.objCmd.ExecuteNonQuery()
            '還原null
            StrSql = " update " & Ft_Tb("prnARList_200327") & " set 顧客編號='' where 顧客編號 is null"
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objCmd.ExecuteNonQuery()
            StrSql = " Delete from " & Ft_Tb("prnARList_200327") & " where 顧客編號=''"
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objCmd.ExecuteNonQuery()


            If CheckBox1.Checked Then
                ' With CheckBox1 checked, msgday is replaced by the customer's own b.C50 wherever
                ' that is non-zero. Rows no older than msgday are then deleted: with msgday 30,
                ' Tradday 25 is removed and Tradday 31 is kept.
                StrSql = Ft_Update_Join(Ft_Tb("prnARList_200327"), "TBA037", "a.msgday=b.C50", "a.顧客編號=b.A01", "b.C50 <> 0")
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
                StrSql = " Delete From " & Ft_Tb("prnARList_200327") & " where Tradday <=msgday"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If

            ' When rbC04 is checked, ComboType 0, 1, 3 or 5 keeps only rows of that Datafrom; any
            ' other value deletes nothing.
            If rbC04.Checked Then
                If ComboType.SelectedValue = "0" Then
                    StrSql = " Delete from " & Ft_Tb("prnARList_200327") & " where Datafrom<>'0'"
                    AdoConn1.objCmd.CommandText = StrSql
                    AdoConn1.objCmd.ExecuteNonQuery()
                ElseIf ComboType.SelectedValue = "1" Then
                    StrSql = " Delete from " & Ft_Tb("prnARList_200327") & " where Datafrom<>'1'"
                    AdoConn1.objCmd.CommandText = StrSql
                    AdoConn1.objCmd.ExecuteNonQuery()
                ElseIf ComboType.SelectedValue = "3" Then
                    StrSql = " Delete from " & Ft_Tb("prnARList_200327") & " where Datafrom<>'3'"
                    AdoConn1.objCmd.CommandText = StrSql
                    AdoConn1.objCmd.ExecuteNonQuery()
                ElseIf ComboType.SelectedValue = "5" Then
                    StrSql = " Delete from " & Ft_Tb("prnARList_200327") & " where Datafrom<>'5'"
                    AdoConn1.objCmd.CommandText = StrSql
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If
            End If

            '統整前期資料 
            StrSql = "select 顧客編號,顧客名稱,統編,抬頭,cellphone1,cellphone2,傳真"
            ' Groups the staged rows per customer into prnARList_total_220628. Both 前期 columns are
            ' filled with the 應收帳款 sum only so that they are created as numeric columns; the
            ' update right after sets them to 0.
            StrSql &= "," & FT_IIF_ISnull_Sum("應收帳款") & " as 前期應收未結清"
            StrSql &= "," & FT_IIF_ISnull_Sum("應收帳款") & " as 前期應退未結清"
            StrSql &= "," & FT_IIF_ISnull_Sum("應收帳款") & " as 應收帳款"
            StrSql &= "," & FT_IIF_ISnull_Sum("應收已結清") & " as 應收已結清"
            StrSql &= "," & FT_IIF_ISnull_Sum("應收未結清") & " as 應收未結清"
            StrSql &= "," & FT_IIF_ISnull_Sum("應退帳款") & " as 應退帳款"
            StrSql &= "," & FT_IIF_ISnull_Sum("應退已結清") & " as 應退已結清"
            StrSql &= "," & FT_IIF_ISnull_Sum("應退未結清") & " as 應退未結清"
            StrSql &= " into " & Ft_Tb("prnARList_total_220628") & " from " & Ft_Tb("prnARList_200327")
            ' A customer whose name, tax id, title, phones or fax differ across rows would get one
            ' totals row per distinct combination.
            StrSql &= " group by 顧客編號,顧客名稱,統編,抬頭,cellphone1,cellphone2,傳真"
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objCmd.ExecuteNonQuery()
            StrSql = "update " & Ft_Tb("prnARList_total_220628") & " set 前期應收未結清=0,前期應退未結清=0"
            AdoConn1.objCmd.CommandText = StrSql
            AdoConn1.objCmd.ExecuteNonQuery()


            ' The prior-period block runs only when the start text sorts after the fixed floor
            ' literal as a string, so empty text skips it; the string order equals date order only
            ' for zero-padded yyyy/MM/dd text.
            If by_D1 > "1900/01/01" Then
                ' Takes the day before the start day. InvariantCulture keeps '/' as the separator
                ' whatever the machine culture is. Text that CDate cannot parse throws and lands
                ' in Catch.
                by_D2 = DateAdd(DateInterval.Day, -1, CDate(by_D1)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                StrBuf.Clear()
                ' Repeats the four source queries into prnARList_cust_220628, but for every
                ' document up to by_D2 with no lower bound, and with amounts wrapped by
                ' FT_IIF_Isnull so null amounts count as 0.
                StrSql = " Select a.A01 as 單號,a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
                StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
                StrSql &= FT_IIF_Isnull("a.C37", "0") & " as 應收帳款,"
                StrSql &= FT_IIF_Isnull("a.C38 ", "0") & " as 應收已結清,"
                StrSql &= FT_IIF_Isnull("(a.C37-a.C38)", "0") & " as 應收未結清,"
                StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
                StrSql &= "a.C03 as Ps,"
                StrSql &= "0 as 應退帳款,"
                StrSql &= "0 as 應退已結清,"
                StrSql &= "0 as 應退未結清,"
                StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
                StrSql &= "'0' as Datafrom,"
                StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
                StrSql &= "b.C14 as Email, "
                StrSql &= "b.C46 as Mailno, "
                StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
                StrSql &= FT_Cdbl(PuC746) & " as msgday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
                '放入暫存TABLE
                StrSql &= String.Format(" into {0} from ", Ft_Tb("prnARList_cust_220628"))
                StrSql &= " ((TBB009 a "
                StrSql &= " left join TBA037 b on a.C04=b.A01)"
                StrSql &= " left join TBA007 f on a.C05=f.A01)"
                StrSql &= " where a.C01 <= " & SqlInsert(by_D2)
                ' Only TBB009 documents that are still not fully settled are carried into the
                ' prior period.
                StrSql &= " and (a.C37-a.C38)<>0"
                '************
                '統編類別
                If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & ""))
                If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
                If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
                If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
                '銷貨倉
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
                '20120313 自訂篩選 應收帳款不為0's
                If Not cKprn0.Checked Then
                    StrSql &= " and a.C37 > 0 "
                End If
                If txtKW.Text.Trim <> "" Then
                    StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                StrBuf.AppendLine(StrSql)
                AdoConn1.objCmd.CommandText = StrBuf.ToString
                AdoConn1.objCmd.ExecuteNonQuery()
                '退貨
                StrBuf.Clear()
                StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_cust_220628"))
                StrSql &= " Select a.A01 as 單號,"
                StrSql &= "a.C01 as 日期,a.C04 as 顧客編號,b.C02 as 顧客名稱,"
                StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
                StrSql &= "0 as 應收帳款,"
                StrSql &= "0 as 應收已結清,"
                StrSql &= "0 as 應收未結清,"
                StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
                StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
                StrSql &= FT_IIF_Isnull("-a.C37", "0") & " as 應退帳款,"
                StrSql &= FT_IIF_Isnull("-a.C38", "0") & " as 應退已結清,"
                StrSql &= FT_IIF_Isnull("(a.C38-a.C37)", "0") & " as 應退未結清,"
                StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
                StrSql &= "'1' as Datafrom,"
                StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
                StrSql &= "b.C14 as Email, "
                StrSql &= "b.C46 as Mailno, "
                StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
                StrSql &= FT_Cdbl(PuC746) & " as msgday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
                StrSql &= " from (((TBB009R a "
                StrSql &= " left join TBA037 b on a.C04=b.A01)"
                StrSql &= " left join TBB009AC c on a.C46=c.A01)"
                StrSql &= " left join TBA007 f on a.C05=f.A01)"
                ' All returns up to by_D2 are taken with no unsettled condition; fully settled
                ' ones add 0 to 應退未結清.
                StrSql &= " where a.C01 <= " & SqlInsert(by_D2)
                '************
                '統編類別
                If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & ""))
                If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
                If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
                If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
                '銷貨倉
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
                '統編類別
                If txtKW.Text.Trim <> "" Then
                    StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                StrBuf.AppendLine(StrSql)
                AdoConn1.objCmd.CommandText = StrBuf.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                '訂金銷售
                StrBuf.Clear()
                StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_cust_220628"))
                StrSql &= " Select a.A01 as 單號,"
                StrSql &= "a.C01 as 日期,"
                StrSql &= "a.C04 as 顧客編號,b.C02 as 顧客名稱,"
                StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
                StrSql &= "a.C46 as 應收帳款,"
                StrSql &= "a.C92 as 應收已結清,"
                StrSql &= "(a.C46-a.C92) as 應收未結清,"
                StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
                StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
                StrSql &= "0 as 應退帳款,"
                StrSql &= "0 as 應退已結清,"
                StrSql &= "0 as 應退未結清,"
                StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
                StrSql &= "'3' as Datafrom,"
                StrSql &= FT_IIF(FT_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
                StrSql &= "b.C14 as Email, "
                StrSql &= "b.C46 as Mailno,"
                StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
                StrSql &= FT_Cdbl(PuC746) & " as msgday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
                StrSql &= " from (((TBB009L a "
                StrSql &= " left join TBA037 b on a.C04=b.A01)"
                StrSql &= " left join TBB009AC c on a.C90=c.A01)"
                StrSql &= " left join TBA007 f on a.C05=f.A01)"
                StrSql &= " where a.C01 <= " & SqlInsert(by_D2)
                ' In the prior period, deposit sales are limited to C45 '1' or 'A'; the
                ' current-period deposit query has no C45 condition.
                StrSql &= " and a.C45 in('1','A')"
                StrSql &= " and a.C46 > 0"

                '20130213, 自訂篩選 訂金預收之結清金額為0者，勿出現
                '統編類別
                If Trim(ComType.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C90 ={0}", SqlInsert(ComType.SelectedValue & ""))
                If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & ""))
                If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
                If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
                '銷貨倉
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C63 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
                '統編類別
                If txtKW.Text.Trim <> "" Then
                    StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                StrBuf.AppendLine(StrSql)
                AdoConn1.objCmd.CommandText = StrBuf.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                '銷退補償
                StrBuf.Clear()
                StrSql = String.Format(" insert into {0} ", Ft_Tb("prnARList_cust_220628"))
                StrSql &= " Select a.A01 as 單號,"
                StrSql &= "a.C01 as 日期,a.C02 as 顧客編號,b.C02 as 顧客名稱,"
                StrSql &= "b.C43 as 統編,b.C44 as 抬頭,"
                StrSql &= "a.C08 as 應收帳款,"
                StrSql &= "a.C09 as 應收已結清,"
                StrSql &= "(a.C08-a.C09) as 應收未結清,"
                StrSql &= FT_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                StrSql &= FT_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                StrSql &= FT_IIF("rtrim(b.C19)=''", "''", "b.C19") & " as 傳真,"
                StrSql &= " " & FT_Cstr("a.C03") & " as Ps,"
                StrSql &= "0 as 應退帳款,"
                StrSql &= "0 as 應退已結清,"
                StrSql &= "0 as 應退未結清,"
                StrSql &= FT_IIF_Isnull("b.C50", "0") & " as datei,"
                StrSql &= "'5' as Datafrom,"
                StrSql &= "'' as C05N"
                StrSql &= ",b.C14 as Email, "
                StrSql &= "b.C46 as Mailno,"
                StrSql &= "rtrim(b.C31)+' '+ b.C15 as Address,"
                StrSql &= FT_Cdbl(PuC746) & " as msgday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
                StrSql &= FT_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
                StrSql &= " from (TBB171 a "
                StrSql &= " left join TBA037 b on a.C02=b.A01)"
                ' Unlike the current-period compensation query, no ComType condition is added
                ' here; the other filters match.
                StrSql &= " where a.C01 <= " & SqlInsert(by_D2)
                '統編類別
                If Trim(ComboC05.SelectedValue & "") <> "" Then StrSql &= " and 1=0"
                If txtC04.Text.Trim() <> "" Then StrSql &= String.Format("and a.C02 ={0}", SqlInsert(txtC04.Text.Trim() & ""))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then StrSql &= String.Format("and a.C04 ={0}", SqlInsert(ComboWarehouse.SelectedValue & ""))
                If Trim(comboCustType.SelectedValue) <> "" Then StrSql &= String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & ""))
                '銷貨倉 
                '統編類別
                If txtKW.Text.Trim <> "" Then
                    StrSql &= Ft_Like(" And(", "b.C02", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C03", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C07", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C08", txtKW.Text)
                    StrSql &= Ft_Like("or", "b.C09", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.A01", txtKW.Text)
                    StrSql &= Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                StrBuf.AppendLine(StrSql)
                AdoConn1.objCmd.CommandText = StrBuf.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                '還原null
                StrSql = " update " & Ft_Tb("prnARList_cust_220628") & " set 顧客編號='' where 顧客編號 is null"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
                StrSql = " Delete from " & Ft_Tb("prnARList_cust_220628") & " where 顧客編號=''"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
                ' The Datafrom restriction also applies to prior rows, but the CheckBox1 age
                ' filter does not.
                If rbC04.Checked Then
                    If ComboType.SelectedValue = "0" Then
                        StrSql = " Delete from " & Ft_Tb("prnARList_cust_220628") & " where Datafrom<>'0'"
                        AdoConn1.objCmd.CommandText = StrSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    ElseIf ComboType.SelectedValue = "1" Then
                        StrSql = " Delete from " & Ft_Tb("prnARList_cust_220628") & " where Datafrom<>'1'"
                        AdoConn1.objCmd.CommandText = StrSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    ElseIf ComboType.SelectedValue = "3" Then
                        StrSql = " Delete from " & Ft_Tb("prnARList_cust_220628") & " where Datafrom<>'3'"
                        AdoConn1.objCmd.CommandText = StrSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    ElseIf ComboType.SelectedValue = "5" Then
                        StrSql = " Delete from " & Ft_Tb("prnARList_cust_220628") & " where Datafrom<>'5'"
                        AdoConn1.objCmd.CommandText = StrSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If
                End If

                '統整前期資料 
                StrSql = "select 顧客編號,顧客名稱,統編,抬頭,cellphone1,cellphone2,傳真"
                ' Each customer's summed unsettled receivable and refund become the two 前期
                ' columns; all current-period columns are 0 in this table.
                StrSql &= "," & FT_IIF_ISnull_Sum("應收未結清") & " as 前期應收未結清"
                StrSql &= "," & FT_IIF_ISnull_Sum("應退未結清") & " as 前期應退未結清"
                StrSql &= ",0 as 應收帳款"
                StrSql &= ",0 as 應收已結清"
                StrSql &= ",0 as 應收未結清"
                StrSql &= ",0 as 應退帳款"
                StrSql &= ",0 as 應退已結清"
                StrSql &= ",0 as 應退未結清"

                StrSql &= " into " & Ft_Tb("prnARList_cust_total_220628") & " from " & Ft_Tb("prnARList_cust_220628")
                StrSql &= " group by 顧客編號,顧客名稱,統編,抬頭,cellphone1,cellphone2,傳真"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
                ' Customers whose two prior sums add up to zero are dropped, e.g. 500 unsettled
                ' receivable and -500 unsettled refund cancel out just like two zeros.
                StrSql = " Delete from " & Ft_Tb("prnARList_cust_total_220628")
                StrSql &= " where 前期應收未結清+前期應退未結清=0"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Copies the prior sums into the totals rows matched on 顧客編號; customers with no
                ' prior row keep the zeros set earlier.
                StrSql = Ft_Update_Join(Ft_Tb("prnARList_total_220628"), Ft_Tb("prnARList_cust_total_220628") _
                                        , "a.前期應收未結清=b.前期應收未結清,a.前期應退未結清=b.前期應退未結清", "a.顧客編號=b.顧客編號")
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Anti-join: customers with a prior balance but no current-period row are added
                ' with all current columns at zero.
                StrSql = " insert into " & Ft_Tb("prnARList_total_220628") & " (顧客編號,顧客名稱,統編,抬頭,cellphone1,cellphone2,傳真"
                StrSql &= " ,前期應收未結清,前期應退未結清,應收帳款,應收已結清,應收未結清,應退帳款,應退已結清,應退未結清)"
                StrSql &= " select a.顧客編號,a.顧客名稱,a.統編,a.抬頭,a.cellphone1,a.cellphone2,a.傳真"
                StrSql &= ",a.前期應收未結清,a.前期應退未結清,a.應收帳款,a.應收已結清,a.應收未結清,a.應退帳款,a.應退已結清,a.應退未結清"
                StrSql &= " from " & Ft_Tb("prnARList_cust_total_220628") & " a "
                StrSql &= " left join " & Ft_Tb("prnARList_total_220628") & " b on a.顧客編號=b.顧客編號"
                StrSql &= " where b.顧客編號 is null"
                AdoConn1.objCmd.CommandText = StrSql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If

            objRecordset1 = New DataTable
            StrBuf.Clear()
            ' Rows are ordered by customer number, which is the order the export receives.
            StrBuf.AppendLine("select * from " & Ft_Tb("prnARList_total_220628") & " order by 顧客編號")
            '**************************************************************
            AdoConn1.objCmd.CommandText = StrBuf.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(objRecordset1)

            Dim objRecordset2 As New DataTable
            objRecordset2.Clear()

            ' ComTypeIn A keeps rows with a non-zero current unsettled receivable or refund, B
            ' receivable only, C refund only; any other value keeps all rows. Because only current
            ' columns are tested, customers carrying only a prior balance are removed under A, B
            ' and C.
            Select Case ComTypeIn.SelectedValue
                Case "A"
                    Dim objRecordset2_bk As DataTable = objRecordset1.Copy
                    objRecordset1.Clear()
                    objRecordset2_bk.DefaultView.RowFilter = "應收未結清 <> 0 or 應退未結清<>0"
                    objRecordset1 = objRecordset2_bk.DefaultView.ToTable()
                Case "B"
                    Dim objRecordset2_cid As DataTable = objRecordset1.Copy
                    objRecordset1.Clear()
                    objRecordset2_cid.DefaultView.RowFilter = "應收未結清 <> 0 "
                    objRecordset1 = objRecordset2_cid.DefaultView.ToTable()
                Case "C"
                    Dim objRecordset2_cls As DataTable = objRecordset1.Copy
                    objRecordset1.Clear()
                    objRecordset2_cls.DefaultView.RowFilter = "應退未結清 <> 0 "
                    objRecordset1 = objRecordset2_cls.DefaultView.ToTable()
            End Select

            If objRecordset1.Rows.Count > 0 Then
                ' The bar's maximum is one more than the row count, and it restarts from 0 for
                ' this export.
                ProgressBar1.Maximum = objRecordset1.Rows.Count + 1
                ProgressBar1.Value = 0
                Dim by_Ps As String = ""

                '20200323, 顯示備註
                Call open_excel_cus_new4(objRecordset1, by_cTitle1, by_cTitle, by_Ps)
                '20180227, 發票序號留存功能鈴件化增寫 --- start ------------------------
                If TxtC308.Visible Then
                    ' The warehouse code falls back to "10010" when no warehouse is selected.
                    Dim wuk_c004 As String = ""
                    If ComboWarehouse.SelectedValue = "" Then
                        wuk_c004 = "10010"
                    Else
                        wuk_c004 = ComboWarehouse.SelectedValue
                    End If
                    ' The trimmed TxtC308 value is stored under "C308" for that warehouse code and
                    ' also copied into PuC308.
                    Call Fun_App2.UpTBA001WHM("C308", TxtC308.Text.Trim, False, wuk_c004, False)
                    PuC308 = TxtC308.Text.Trim
                End If
                '20180227, 發票序號留存功能鈴件化增寫 ---- end -------------------------

            Else
                ' Err.Raise throws, so the no-data case leaves through Catch and this text becomes
                ' referrmsg.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' VB sets the Err object from the caught exception, so referrmsg carries database
            ' errors' messages as well as the no-data text.
            referrmsg = Err.Description
            Return False
        Finally
            '************
            '紀錄前期資料清空
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_total_220628"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_cust_220628"), 0, False, "")
            Call Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_cust_total_220628"), 0, False, "")
            '************
        End Try
        ' Reached only when no exception occurred, i.e. rows were found and exported.
        Return True
    End Function
End Class
