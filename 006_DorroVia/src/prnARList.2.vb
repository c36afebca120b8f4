' Builds a receivables report from the filter controls and hands the result to an export routine.
' When rbC04 is checked, SQL assembled from several source tables is staged in a scratch table,
' whose rows carry a Datafrom tag of '0', '1', '3' or '5' to record their source. Those rows are
' read into a DataTable, filtered and sorted in memory, and passed with a matching detail table to
' open_excel_cus_new or open_excel_cus_new2. Otherwise one direct query over TBB016 feeds
' open_excel_spr2. The scratch table is dropped before the build and again in Finally, and the
' action controls stay hidden while the work runs.
Imports System.IO.Path
Imports NPOI.HSSF.UserModel
Imports NPOI.POIFS.FileSystem
Imports NPOI.HSSF.Record
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.SS
Imports NPOI.HSSF.Util
Imports System.Text
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one click. Any exception, including the raised "no data" error,
    ''' goes to ShowMsg, and Finally always drops the scratch table and restores the controls, so a
    ''' failed run still leaves the form usable.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdprn1_2.Click
        Dim sb As New System.Text.StringBuilder
        Dim dtReturn, dtTemple As New DataTable

        Try
            Dim tempTxt As String = ""
            ' prnSelectmsg fills tempTxt, which ReportSearch receives with the form name and the
            ' caption minus its "[Name]" tag; a caption "Report[prnARLIst]" is passed as "Report".
            Call prnSelectmsg(tempTxt)
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), tempTxt)

            ' These four visibility changes are undone one for one in Finally, so the button
            ' cannot be clicked again while the SQL and export work is running.
            cmdprn1_2.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dim tt As String = ""
            Dim aa As String = ""
            ' TIT_AD fills tt from the warehouse combo, and tt is appended to whichever title is
            ' chosen below.
            TIT_AD(ComboWarehouse, tt)

            ' The same rbC04 flag that picks the 顧客 or 廠商 prefix also picks the SQL branch and the
            ' export routine further down.
            If rbC04.Checked Then
                aa = fw("顧客")
            Else
                aa = fw("廠商")
            End If

            Dim mtitle As String = ""
            ' The ComType text is put into the title only when a type is selected. A ComboPrnType
            ' of "2" then replaces either title with the 請款單 form, still framed by aa and tt.
            If ComType.SelectedValue <> "" Then
                mtitle = aa & fw("《 應收 " & ComType.Text.Trim & " 帳款表 》") & tt
            Else
                mtitle = aa & fw("《 應收帳款表 》") & tt
            End If
            If ComboPrnType.SelectedValue = "2" Then
                mtitle = aa & fw("《 請款單 》") & tt
            End If
            ' Removes a scratch table left by an earlier run, because the SELECT INTO below can
            ' only create a table that does not yet exist.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")
            ' If PuStoreName is blank, the fw prompt text is used as the name passed to every
            ' export routine.
            Dim sCustName As String = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            Dim SSQL As String
            If rbC04.Checked Then
                sb.Clear()
                ' The outer query groups the union below by A01 and ARType. Appending spaces to
                ' A01 widens the column that SELECT INTO creates, which leaves room for the longer
                ' prefixed keys the later inserts put there. Grouping still uses the unpadded
                ' x.A01.
                SSQL = " Select x.A01+'                  ' as A01,"
                SSQL += " max(x.reno) as reno,"
                SSQL += " max(x.C01) as C01,"
                SSQL += " max(x.C04) as C04,"  '客戶編號
                SSQL += " max(x.C04N) as C04N,"  '客戶名稱
                SSQL += " sum(x.C37) as C37,"
                SSQL += " sum(x.C38) as C38,"
                SSQL += " sum(x.Balance) as Balance,"
                SSQL += " max(x.cellphone1) as cellphone1,"  '手機1
                SSQL += " max(x.cellphone2) as cellphone2,"  '手機2
                SSQL += " max(x.Ps) as Ps,"
                SSQL += " x.ARType,"
                SSQL += " sum(x.re1) as re1,"
                SSQL += " sum(x.re2) as re2,"
                SSQL += " sum(x.re3) as re3,"
                SSQL += " max(x.datei) as datei,"
                SSQL += " max(x.Datafrom) as Datafrom,"
                SSQL += " max(x.C05N) as C05N,"
                SSQL += " max(x.Email) as Email,"
                SSQL += " max(x.Mailno) as Mailno,"
                SSQL += " max(x.Address) as Address"
                SSQL += String.Format(" into {0} from ( ", Ft_Tb("prnARList_200327"))
                ' First part: TBB009 rows whose C46 is not '00000', with ARType read from TBB009AC
                ' joined on a.C46 and the amounts taken from each matching TBB009AR line.
                SSQL += " Select a.A01,'' as reno,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C04N," '客戶編號
                SSQL += " c.C01 as C37,c.C02 as C38,(c.C01-c.C02) as Balance,"
                ' A C07 or C08 that is blank after rtrim is replaced by '' here. The second part
                ' uses ' ' instead.
                SSQL += Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                SSQL += Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                SSQL += Ft_Cstr("a.C03") & " as Ps"
                SSQL += ",e.C01 as ARType,0 as re1,0 as re2,0 as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,'0' as Datafrom," & Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,"
                SSQL += " b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address"
                SSQL += " from (((((TBB009 a "
                SSQL += " left join TBA037 b on a.C04=b.A01)"
                SSQL += " left join TBB009AR c on a.A01=c.A01)"
                SSQL += " left join TBB009AC d on c.A03=d.A01)"
                SSQL += " left join TBB009AC e on a.C46=e.A01)"
                SSQL += " left join TBA007 f on a.C05=f.A01)"
                ' Every part limits its own C01 to the range TxtDay1..TxtDay2. BETWEEN includes
                ' both ends.
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                SSQL += " and a.C46<>'00000'"
                ' This filter block is repeated in all five customer queries, with columns that
                ' differ by source. ComType matches a.C46, c.A03 or a.C90, or shuts TBB171 out
                ' entirely; the warehouse matches a.C43, a.C63 or a.C04. A change to one filter
                ' therefore has to be copied into each part by hand.
                If Trim(ComType.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & "", False))
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & "", False))
                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                ' The keyword becomes one parenthesised OR group. The first Ft_Like opens it with
                ' " And(" and the ")" after the last one closes it, so the listed columns are
                ' alternatives to each other while the group as a whole is ANDed with the other
                ' filters.
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                ' Unless cKprn0 is checked, TBB009 documents whose C37 is zero or negative are
                ' excluded. The TBB009R parts have no such condition.
                If cKprn0.Checked = False Then SSQL += " and a.C37 > 0 "
                sb.AppendLine(SSQL)
                SSQL = " union all"
                sb.AppendLine(SSQL)
                ' Second part: TBB009 rows with C46 '00000' take ARType through the TBB009AR
                ' line's A03. For that reason the ComType filter below tests c.A03 rather than
                ' a.C46, and one document can then produce a separate grouped row for each type.
                SSQL = " Select a.A01,' ' as reno,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C04N," '客戶編號
                SSQL += " c.C01 as C37,c.C02 as C38,(c.C01-c.C02) as Balance,"
                SSQL += Ft_IIF("rtrim(b.C07)=''", "' '", "b.C07") & " as cellphone1,"
                SSQL += Ft_IIF("rtrim(b.C08)=''", "' '", "b.C08") & " as cellphone2,"
                SSQL += " " & Ft_Cstr("a.C03") & " as Ps"
                SSQL += ",d.C01 as ARType,0 as re1,0 as re2,0 as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,'0' as Datafrom,"
                SSQL += Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address"
                SSQL += " from (((((TBB009 a "
                SSQL += " left join TBA037 b on a.C04=b.A01)"
                SSQL += " left join TBB009AR c on a.A01=c.A01)"
                SSQL += " left join TBB009AC d on c.A03=d.A01)"
                SSQL += " left join TBB009AC e on a.C46=e.A01)"
                SSQL += " left join TBA007 f on a.C05=f.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                SSQL += " and a.C46='00000'"
                If Trim(ComType.SelectedValue & "") <> "" Then SSQL += String.Format("and c.A03 ={0}", SqlInsert(ComType.SelectedValue & "", False))
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & "", False))
                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                If cKprn0.Checked = False Then SSQL += " and a.C37 > 0 "
                sb.AppendLine(SSQL)
                SSQL = " union all"
                sb.AppendLine(SSQL)
                ' Third part: TBB009R rows with a non-blank C33 are keyed by rtrim(C33). After
                ' grouping, their re1..re3 are added to the row that has that A01 and the same
                ' ARType. For example, C37 200 and C38 50 give re1 -200, re2 -50 and re3 -150.
                ' Their C37, C38 and Balance are 0, so they leave those sums unchanged.
                SSQL = " Select rtrim(a.C33) as A01,a.A01 as reno,'' as C01,'' as C04,'' as C04N,0,0,0 as Balance,"
                SSQL += " '' as cellphone1,'' as cellphone2,"
                SSQL += Ft_Cstr("a.C03") & " as Ps"
                SSQL += ",c.C01 as ARType,-a.C37 as re1,-a.C38 as re2,(a.C38-a.C37) as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,'0' as Datafrom,"
                SSQL += Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address"
                SSQL += " from (((TBB009R a left join TBA037 b on a.C04=b.A01)"
                SSQL += " left join TBB009AC c on a.C46=c.A01)"
                SSQL += " left join TBA007 f on a.C05=f.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                SSQL += " and rtrim(a.C33) <> ''"
                If Trim(ComType.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & "", False))
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & "", False))
                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                ' GROUP BY x.A01, x.ARType merges the TBB009AR lines and any matched TBB009R rows
                ' into one line, using sum() for amounts and max() for text. For example, lines of
                ' 1000/400 and 500/500 give C37 1500, C38 900 and Balance 600.
                SSQL += " ) as x"
                SSQL += " group by x.A01,x.ARType"
                sb.AppendLine(SSQL)


                ' This SELECT INTO creates the scratch table with 21 columns in order, from A01 to
                ' Address. The INSERT statements that follow list no target columns and match by
                ' position only, so their select lists must keep exactly this order.
                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                ' On Access only, Ps is redefined as a nullable note column before any rows are
                ' inserted. Other engines keep the type that SELECT INTO produced.
                Select Case PubDBType
                    Case "ACCESS"
                        SSQL = "ALTER TABLE " & Ft_Tb("prnARList_200327") & " ALTER COLUMN ps note Null"
                        AdoConn1.objCmd.CommandText = SSQL
                        AdoConn1.objCmd.ExecuteNonQuery()

                End Select


                sb.Clear()
                ' TBB009R rows with a blank C33 have no document to merge into. They are inserted
                ' as separate Datafrom '1' lines with C37, C38 and Balance at 0, and their amounts
                ' appear only in re1..re3.
                SSQL = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
                SSQL += " Select rtrim(a.C33) as A01,"
                SSQL += "a.A01 as reno,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C04N,0 as C37,0 as C38,0 as Balance,"
                SSQL += Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                SSQL += Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                SSQL += " " & Ft_Cstr("a.C03") & " as Ps,"
                SSQL += " c.C01 as ARType,"
                SSQL += "-a.C37 as re1,-a.C38 as re2,(a.C38-a.C37) as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,"
                SSQL += "'1' as Datafrom,"
                SSQL += Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,b.C14 as Email, b.C46 as Mailno, rtrim(b.C31)+' '+ b.C15 as Address"
                SSQL += " from (((TBB009R a left join TBA037 b on a.C04=b.A01)"
                SSQL += " left join TBB009AC c on a.C46=c.A01)"
                SSQL += " left join TBA007 f on a.C05=f.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                SSQL += " and rtrim(a.C33) = ''"
                If Trim(ComType.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C46 ={0}", SqlInsert(ComType.SelectedValue & "", False))
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & "", False))
                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                sb.AppendLine(SSQL)

                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                sb.Clear()
                ' TBB009L rows with C46 above zero are added as Datafrom '3' under the key '訂單:'
                ' plus A01. Their C46 and C92 fill C37 and C38, so 800 and 300 give a Balance of
                ' 500.
                SSQL = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
                SSQL += " Select '訂單:'+rtrim(a.A01) as A01,"
                SSQL += "'' as reno,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C04N,a.C46 as C37,a.C92 as C38,(a.C46-a.C92) as Balance,"
                SSQL += Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                SSQL += Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                SSQL += " " & Ft_Cstr("a.C03") & " as Ps,"
                SSQL += " c.C01 as ARType,0 as re1,0 as re2,0 as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,"
                SSQL += "'3' as Datafrom,"
                SSQL += Ft_IIF(Ft_IIF_Isnull("f.C27", "''") & "=''", "rtrim(f.C02)", "f.C27+' '+rtrim(f.C02)") & " as C05N,b.C14 as Email, b.C46 as Mailno,rtrim(b.C31)+' '+ b.C15 as Address"
                SSQL += " from (((TBB009L a left join TBA037 b on a.C04=b.A01)"
                ' For this source, ComType is matched through a.C90 and the warehouse through
                ' a.C63, not the columns used in the TBB009 parts.
                SSQL += " left join TBB009AC c on a.C90=c.A01)"
                SSQL += " left join TBA007 f on a.C05=f.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                SSQL += " and a.C46 > 0"
                If Trim(ComType.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C90 ={0}", SqlInsert(ComType.SelectedValue & "", False))
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C05 ={0}", SqlInsert(ComboC05.SelectedValue & "", False))
                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C63 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                sb.AppendLine(SSQL)

                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                sb.Clear()
                ' TBB171 rows are added as Datafrom '5' under the key '其他:' plus A01. ARType is
                ' the fixed fw("應收帳款") text and C05N is blank, and the customer key comes from
                ' a.C02.
                SSQL = String.Format(" insert into {0} ", Ft_Tb("prnARList_200327"))
                SSQL += " Select '其他:'+rtrim(a.A01) as A01,"
                SSQL += "'' as reno,a.C01,a.C02 as C04,'['+rtrim(a.C02)+']'+b.C02 as C04N,a.C08 as C37,a.C09 as C38,(a.C08-a.C09) as Balance,"
                SSQL += Ft_IIF("rtrim(b.C07)=''", "''", "b.C07") & " as cellphone1,"
                SSQL += Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone2,"
                SSQL += " " & Ft_Cstr("a.C03") & " as Ps,"
                SSQL += String.Format("{0} as ARType", SqlInsert(fw("應收帳款"), False))
                SSQL += ",0 as re1,0 as re2,0 as re3,"
                SSQL += Ft_IIF_Isnull("b.C50", "0") & " as datei,"
                SSQL += "'5' as Datafrom,"
                SSQL += "'' as C05N"

                SSQL += ",b.C14 as Email, b.C46 as Mailno,rtrim(b.C31)+' '+ b.C15 as Address"

                SSQL += " from (TBB171 a left join TBA037 b on a.C02=b.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""

                ' No type or C05 column is joined for TBB171. So a ComType other than '00003', or
                ' any ComboC05 choice, appends 1=0 and this insert adds nothing. With no ComType,
                ' or with '00003', these rows are included.
                If Trim(ComType.SelectedValue & "") <> "" AndAlso Trim(ComType.SelectedValue & "") <> "00003" Then SSQL += String.Format(" and 1=0")
                If Trim(ComboC05.SelectedValue & "") <> "" Then SSQL += " and 1=0"

                If Trim(comboCustType.SelectedValue) <> "" Then SSQL += String.Format("and b.C42 ={0}", SqlInsert(comboCustType.SelectedValue & "", False))
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C03", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C07", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C08", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C03", txtKW.Text) & ")"
                End If
                If txtC04.Text.Trim <> "" Then SSQL += String.Format("and a.C02 ={0}", SqlInsert((txtC04.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C04 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                sb.AppendLine(SSQL)

                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                sb.Clear()
                ' Null C04 and C01 are set to '' so later code reads strings. The Trim applied to
                ' each C04 before open_excel_cus_new2 would throw on a DBNull, since it cannot be
                ' converted to String.
                sb.AppendLine("update " & Ft_Tb("prnARList_200327") & " set C04='' where C04 is null")
                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("update " & Ft_Tb("prnARList_200327") & " set C01='' where C01 is null")
                AdoConn1.objCmd.CommandText = sb.ToString
                AdoConn1.objCmd.ExecuteNonQuery()

                sb.Clear()
                ' The customer branch leaves sb holding only this select of the finished scratch
                ' table, which the shared Fill below reads.
                sb.AppendLine("select * from " & Ft_Tb("prnARList_200327"))
            Else

                ' Without rbC04, the report reads TBB016 joined to TBA006 directly, with no
                ' scratch table. ARType is the fixed 應收帳款 text and rows are ordered by C01 then
                ' A01. This result has no Datafrom, re1..re3 or C04 columns, so none of the
                ' customer-only steps below apply to it.
                SSQL = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C04N,a.C11 as C37,a.C12 as C38,(a.C11-a.C12) as Balance,"
                ' The two phone fields are joined into one cellphone column. A non-blank C05 is
                ' followed by a space, and a blank C05 or C06 adds nothing.
                SSQL += Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06")
                SSQL += " as cellphone,a.C08 as Ps,"
                SSQL += String.Format("{0} as ARType", SqlInsert(fw("應收帳款"), False))
                SSQL += " from (TBB016 a left join TBA006 b on a.C02=b.A01)"
                SSQL += " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                SSQL += " and " & SqlInsert(TxtDay2.Text, False) & ""
                If txtKW.Text.Trim <> "" Then
                    SSQL += Ft_Like(" And(", "b.C01", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C02", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C05", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C06", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C09", txtKW.Text)
                    SSQL += Ft_Like("or", "b.C10", txtKW.Text)
                    SSQL += Ft_Like("or", "a.A01", txtKW.Text)
                    SSQL += Ft_Like("or", "a.C08", txtKW.Text) & ")"
                End If
                ' Here the partner filter uses txtC02 against a.C02 and the warehouse filter uses
                ' a.C13. cKprn0 drops rows with C11 of zero or less.
                If txtC02.Text.Trim <> "" Then SSQL += String.Format("and a.C02 ={0}", SqlInsert((txtC02.Text.Trim & ""), False))
                If Trim(ComboWarehouse.SelectedValue & "") <> "" Then SSQL += String.Format("and a.C13 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                If cKprn0.Checked = False Then SSQL += " and a.C11 > 0 "

                SSQL += " order by a.C01,a.A01"
                sb.AppendLine(SSQL)
            End If


            ' Both branches end up here: whichever statement sb holds is run through the adapter
            ' into dtReturn.
            AdoConn1.objCmd.CommandText = sb.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtReturn)


            If rbC04.Checked Then


                ' For ComboPrnType "1", ComboType limits the rows to a single Datafrom source. Any
                ' other ComboType value keeps all four. Each case filters a copy's DefaultView and
                ' takes ToTable as the new dtReturn.
                Dim dtTmp As New DataTable
                Select Case ComboPrnType.SelectedValue
                    Case "1"
                        dtTmp.Clear()
                        Select Case ComboType.SelectedValue
                            Case "0"
                                dtTmp = dtReturn.Copy
                                dtReturn.Clear()
                                dtTmp.DefaultView.RowFilter = ("Datafrom='0' ")
                                dtReturn = dtTmp.DefaultView.ToTable
                            Case "1"
                                dtTmp = dtReturn.Copy
                                dtReturn.Clear()
                                dtTmp.DefaultView.RowFilter = ("Datafrom='1' ")
                                dtReturn = dtTmp.DefaultView.ToTable
                            Case "3"
                                dtTmp = dtReturn.Copy
                                dtReturn.Clear()
                                dtTmp.DefaultView.RowFilter = ("Datafrom='3' ")
                                dtReturn = dtTmp.DefaultView.ToTable
                            Case "5"
                                dtTmp = dtReturn.Copy
                                dtReturn.Clear()
                                dtTmp.DefaultView.RowFilter = ("Datafrom='5' ")
                                dtReturn = dtTmp.DefaultView.ToTable
                        End Select
                End Select
                dtTmp.Clear()
                ' ComTypeIn "A" keeps rows with a nonzero Balance or a nonzero re3, "B" only a
                ' nonzero Balance, and "C" only a nonzero re3. A row with Balance 0 and re3 -150
                ' passes A and C but not B. Any other value keeps every row.
                Select Case ComTypeIn.SelectedValue
                    Case "A"
                        dtTmp = dtReturn.Copy
                        dtReturn.Clear()
                        dtTmp.DefaultView.RowFilter = ("Balance <> 0 or re3<>0")
                        dtReturn = dtTmp.DefaultView.ToTable
                    Case "B"
                        dtTmp = dtReturn.Copy
                        dtReturn.Clear()
                        dtTmp.DefaultView.RowFilter = ("Balance <> 0 ")
                        dtReturn = dtTmp.DefaultView.ToTable
                    Case "C"
                        dtTmp = dtReturn.Copy
                        dtReturn.Clear()
                        dtTmp.DefaultView.RowFilter = ("re3 <> 0 ")
                        dtReturn = dtTmp.DefaultView.ToTable
                End Select

            End If

            If dtReturn.Rows.Count > 0 Then
                ProgressBar1.Maximum = dtReturn.Rows.Count + 1
                ProgressBar1.Value = 0

                If rbC04.Checked Then
                    Dim str1 As New StringBuilder
                    Dim str2 As New StringBuilder
                    Dim str3 As New StringBuilder
                    Dim str4 As New StringBuilder
                    ' Each row's A01 is added, quoted and followed by a comma, to one list per
                    ' Datafrom value; the final comma is cut off where a list goes into IN().
                    ' Every row carries one of these four tags, so when rows remain at least one
                    ' list is non-empty.
                    For Each dr As DataRow In dtReturn.Rows
                        If dr("Datafrom") = "0" Then
                            str1.Append(String.Format("'{0}',", dr("A01").ToString, False))
                        End If
                        If dr("Datafrom") = "1" Then
                            str2.Append(String.Format("'{0}',", dr("A01").ToString, False))
                        End If
                        If dr("Datafrom") = "3" Then
                            str3.Append(String.Format("'{0}',", dr("A01").ToString, False))
                        End If
                        If dr("Datafrom") = "5" Then
                            str4.Append(String.Format("'{0}',", dr("A01").ToString, False))
                        End If
                    Next

                    If str1.ToString.Length > 0 Or str2.ToString.Length > 0 Or str3.ToString.Length > 0 Or str4.ToString.Length > 0 Then

                        ' sb still holds the scratch-table select, so it is emptied before the
                        ' detail query is assembled.
                        sb.Remove(0, sb.Length)
                        If str1.ToString.Length > 0 Then
                            ' Only the TBB009 part uses its key list. It joins the TBB011 lines to
                            ' TBA011 names and, through C17, to an optional second TBA011 row for
                            ' 組合品. The TBB009R, TBB009L and TBB171 parts end with where 1=0, so
                            ' they add no rows but keep the same 13 columns the UNION ALL needs.
                            sb.AppendLine("select a.A01 as 單號,a.A02 as 店代號,a.C31 as 未稅額,a.C32 as 稅額,a.C35 as 折扣金額,a.C36 as 運費,b.C01 as 產品代號,c.C01 as 產品名稱,b.C02 as 數量,b.C03 as 單價,b.C04 as 金額,b.C06 as 折扣數," & Ft_IIF_Isnull("d.C01", "''") & " as 組合品  from ")
                            sb.AppendLine("(")
                            sb.AppendLine("(")
                            sb.AppendLine("(")
                            sb.AppendLine("TBB009 as a")
                            sb.AppendLine("inner join TBB011 as b")
                            sb.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                            sb.AppendLine(")")
                            sb.AppendLine("inner join TBA011 as c")
                            sb.AppendLine("on c.A01=b.C01")
                            sb.AppendLine(")")
                            sb.AppendLine("left join TBA011 as d")
                            sb.AppendLine("on b.C17=d.A01")
                            sb.AppendLine(")")
                            sb.AppendLine(String.Format("where a.A01 in({0})", str1.ToString.Substring(0, str1.ToString.Length - 1), False))
                        End If

                        If str2.ToString.Length > 0 Then
                            ' "Union All" is written only after an earlier part, so the statement
                            ' never starts with it, whichever lists are empty.
                            If sb.Length > 0 Then sb.AppendLine("Union All")
                            sb.AppendLine("select a.A01 as 單號,a.A02 as 店代號,a.C31 as 未稅額,a.C32 as 稅額,a.C35 as 折扣金額,a.C36 as 運費,b.C01 as 產品代號,c.C01 as 產品名稱,b.C02 as 數量,b.C03 as 單價,b.C04 as 金額,b.C06 as 折扣數,'' as 組合品  from ")
                            sb.AppendLine("(")
                            sb.AppendLine("(")
                            sb.AppendLine("TBB009R as a")
                            sb.AppendLine("inner join TBB011R as b")
                            sb.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                            sb.AppendLine(")")
                            sb.AppendLine("inner join TBA011 as c")
                            sb.AppendLine("on c.A01=b.C01")
                            sb.AppendLine(")")
                            sb.AppendLine(" where 1=0")
                        End If
                        If str3.ToString.Length > 0 Then
                            If sb.Length > 0 Then sb.AppendLine("Union All")
                            sb.AppendLine("select a.A01 as 單號,a.A02 as 店代號,0 as 未稅額,0 as 稅額,0 as 折扣金額,0 as 運費,'' as 產品代號,'' as 產品名稱,0 as 數量,0 as 單價,0 as 金額,0 as 折扣數,'' as 組合品  from ")
                            sb.AppendLine("(")
                            sb.AppendLine("(")
                            sb.AppendLine("TBB009L as a")
                            sb.AppendLine("inner join TBB011L as b")
                            sb.AppendLine("on a.A01=b.A01 and a.A02=b.A02")
                            sb.AppendLine(")")
                            sb.AppendLine("inner join TBA011 as c")
                            sb.AppendLine("on c.A01=b.C01")
                            sb.AppendLine(")")
                            sb.AppendLine(" where 1=0")
                        End If
                        If str4.ToString.Length > 0 Then
                            If sb.Length > 0 Then sb.AppendLine("Union All")
                            sb.AppendLine("select a.A01 as 單號,'A' as 店代號,0 as 未稅額,0 as 稅額,0 as 折扣金額,0 as 運費,'' as 產品代號,'' as 產品名稱,0 as 數量,0 as 單價,0 as 金額,0 as 折扣數,'' as 組合品  from ")
                            sb.AppendLine("(")
                            sb.AppendLine("TBB171 as a")
                            sb.AppendLine("inner join TBB172 as b")
                            sb.AppendLine("on a.A01=b.A01")
                            sb.AppendLine(")")
                            sb.AppendLine(" where 1=0")
                        End If
                    End If

                    AdoConn1.objCmd.CommandText = sb.ToString
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(dtTemple)
                    ' ComboPrnType "1" sends a sorted copy to open_excel_cus_new. Every other
                    ' value, including the "2" used for the 請款單 title, goes to open_excel_cus_new2
                    ' together with the detail rows in dtTemple.
                    Select Case ComboPrnType.SelectedValue
                        Case "1"
                            Dim dtReturn2 As New DataTable
                            ' ComboSort picks the key: A sorts by C01, B by C04 and C by ARType.
                            ' An empty lkSort.Tag gives ascending order and any other tag
                            ' descending. CopyToDataTable has rows to copy here, because this path
                            ' is reached only when dtReturn is not empty.
                            Select Case ComboSort.SelectedValue
                                Case "A"
                                    If lkSort.Tag = "" Then
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By data("C01")).CopyToDataTable
                                    Else
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By data("C01") Descending).CopyToDataTable
                                    End If
                                Case "B"
                                    If lkSort.Tag = "" Then
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By data("C04")).CopyToDataTable
                                    Else
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By data("C04") Descending).CopyToDataTable
                                    End If
                                Case "C"
                                    If lkSort.Tag = "" Then
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By data("ARType")).CopyToDataTable
                                    Else
                                        dtReturn2 = (From data In dtReturn.AsEnumerable() Order By (data("ARType")) Descending).CopyToDataTable
                                    End If
                            End Select

                            open_excel_cus_new(dtReturn2, sCustName, mtitle, dtTemple)
                        Case Else
                            ' When TxtC308 is shown, its text is saved through UpTBA001WHM under
                            ' the selected warehouse, or "10010" when none is selected, and is
                            ' also stored in PuC308.
                            If TxtC308.Visible = True Then
                                Dim wh As String = ""
                                If ComboWarehouse.SelectedValue = "" Then
                                    wh = "10010"
                                Else
                                    wh = ComboWarehouse.SelectedValue
                                End If
                                UpTBA001WHM("C308", TxtC308.Text.Trim, False, wh, False)
                                PuC308 = TxtC308.Text.Trim
                            End If

                            Dim msg As String = ""
                            ' C04 is trimmed on every row before export. It is a string on every
                            ' row at this point because the earlier update replaced the nulls.
                            For i1 As Integer = 0 To dtReturn.Rows.Count - 1
                                dtReturn.Rows(i1).Item("C04") = Trim(dtReturn.Rows(i1).Item("C04"))
                            Next
                            ' open_excel_cus_new2 returns a path in msg. Explorer opens that
                            ' folder only when detail rows exist and the directory is present.
                            open_excel_cus_new2(dtReturn, sCustName, mtitle, dtTemple, msg)

                            MsgBox_fw("匯出完成", MsgBoxStyle.OkOnly, "")
                            If dtTemple.Rows.Count > 0 Then
                                If My.Computer.FileSystem.DirectoryExists(msg) Then
                                    Process.Start("explorer.exe", msg)
                                End If
                            End If

                    End Select


                Else
                    ' The other mode exports the TBB016 result with open_excel_spr2, which is
                    ' given no detail table.
                    open_excel_spr2(dtReturn, sCustName, mtitle)
                End If
            Else
                ' An empty result is turned into an error with this description, so the Catch
                ' block reports it through ShowMsg like any other failure.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' The scratch table is dropped again after every run, successful or not, and the
            ' action controls come back while the progress bar is hidden.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnARList_200327"), 0, False, "")
            cmdprn1_2.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            dtReturn.Dispose()
            GC.Collect()
        End Try
    End Sub
End Class
