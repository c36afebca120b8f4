' Builds a customer result table for this form. create_tb turns the form's filter controls into
' SQL, stages the matching TBA037 rows into a work table on AdoConn1, adds more data to that table
' in later passes, and returns the result in memory through re_tb. The steps run in a fixed order:
' drop old work tables, run the FunVipSqlMsg statement, SELECT INTO the staging table with
' placeholder columns, call fun_整批收款Flag on it, fill period spending from TBB009 and TBB009R, load
' the filtered rows, then append period item names for each customer. lblSend2 shows progress out
' of 10 along the way.
Imports EZTSlogic
Partial Public Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True and replaces re_tb with the result on success, or returns False with msgx set
    ''' on any failure. Apart from the progress label, the only form state it changes is the
    ''' TxtC33L/TxtC33R date range, which it may default.
    ''' </summary>
    Private Function create_tb(ByRef re_tb As DataTable, ByRef msgx As String) As Boolean

        Dim subSql As String
        Dim Sql As String

        Dim myTable As New DataTable
        Dim vWhere As String = ""
        Dim vApl As Integer = 1
        Dim Msg As String


        vApl = 1
        ' The progress label is updated at steps 1 to 7 and then 9. Each update except this first
        ' one is followed by DoEvents so the form repaints during the long SQL work.
        Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
        Fun_Days.sub_FormLoadMose(True)
        Try


            ' When TBB009_C03 has a value but the TxtC33 date range is incomplete, the range
            ' defaults to the last 365 days up to today. Every later period step, including the
            ' 累計消費次<>0 rule, then sees a filled range.
            If Me.TBB009_C03.Text.Trim <> "" Then
                If TxtC33L.Text.Trim = "" Or TxtC33R.Text.Trim = "" Then
                    Me.TxtC33L.Text = Fun_Days.getDayDateAdd_yyyy_MM_dd(-365)
                    Me.TxtC33R.Text = Fun_Days.getDay_yyyy_MM_dd
                End If
            End If
            ' These drops clear work tables left by an earlier run. The success path drops them
            ' again at the end, but a failed run leaves them behind, and the SELECT INTO
            ' statements below need them absent.
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_TableTemp("TBA037_181218_In") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_TableTemp("TBA037Temp") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBB009_190411_In") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBB009_190411_In_sum") + " ", 0, False, "")

            ' Runs before the main SELECT INTO. That statement inner-joins TBA037Temp, so a
            ' customer missing from TBA037Temp is left out of the result.
            Msg = FunVipSqlMsg()
            AdoConn1.objCmd.CommandText = Msg
            AdoConn1.objCmd.ExecuteNonQuery()
            '====================================================================

            vApl = 2
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪


            '====================================================================
            cPrnNum = Fun_Days.FormatData()


            ' prcHand is the column list for the base customer query. A01 and C01 are each
            ' selected twice, under different names.
            prcHand = " a.A01,"
            '顧客代碼,顧客名稱,傳真,顧客類別,手機號碼,室內電話,儲值號碼，生日，服務員，累計消費，建檔日期，自訂編號，英文姓名，性別，
            '行動電話二，收件郵遞區號，收件地址，電子郵件，會員卡號，貴賓卡號，備註一，備註二，備註三，本月壽星，身份類別
            prcHand = prcHand & " a.C02 as 顧客名稱," & Ft_IIF("a.C08=''", "a.C09", "a.C08") & " as 手機,"

            ' b.C02 comes from the left join to TBA007 on C24, so 服務員 is null when no TBA007 row
            ' matches.
            prcHand = prcHand & " a.C07 as 室內電話,a.C01 as 儲值號碼F,a.C04 as 生日,b.C02 as 服務員,a.C17 as 自訂編號,"
            ' intRound supplies the number of decimal places used to round C35.
            prcHand = prcHand & " round(a.C35," & intRound & ") as 累計消費,"

            prcHand = prcHand & " a.C03 as 英文姓名    ,a.C06 as 性別    ,a.C09 as 行動電話二,"
            prcHand = prcHand & " a.C31 as 收件郵遞區號,a.C15 as 收件地址,a.C14 as 電子郵件,"
            prcHand = prcHand & " a.C20 as 備註一  ,a.C19 as 傳真    ,a.C43 as 統一編號,"
            prcHand = prcHand & " a.C44 as 發票抬頭,a.C22 as 身份證號,a.C46 as 郵遞區號,"
            prcHand = prcHand & " a.C47 as 聯絡地址,a.C40 as 備註二  ,a.C41 as 備註三,"
            prcHand = prcHand & " a.C36 as 會員卡號,a.C37 as 貴賓卡號,"
            prcHand = prcHand & " a.A01 as 顧客代碼"
            prcHand = prcHand & ",a.C01 as 儲值號碼"


            prcHand = prcHand & ",a.C42 as 身份類別"


            ' Starting with "where 1=1" lets every optional filter below be appended with a
            ' leading "and".
            vWhere = " where 1=1 "
            Sql = ""

            ' TxtS02 takes priority over ComboS01. If neither is numeric, Sql stays empty and no
            ' C33 cutoff is applied.
            If IsNumeric(Me.TxtS02.Text) Then
                ' For example, 30 gives the date 30 days before Fun_Days.Cdays. Only customers
                ' whose C33 is strictly earlier than that date are kept.
                Sql = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -CDbl(Me.TxtS02.Text), CDate(Fun_Days.Cdays)), "yyyy/MM/dd")
            Else
                If IsNumeric(Me.ComboS01.SelectedValue) Then
                    Sql = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -CDbl(Me.ComboS01.SelectedValue), CDate(Fun_Days.Cdays)), "yyyy/MM/dd")
                End If
            End If

            If Sql <> "" Then
                vWhere = vWhere & " And a.C33<'" & Sql & "'"
            End If


            If Fun_App10.Trim(Me.ComboC06.SelectedValue) <> "" Then
                ' Single quotes are doubled so the chosen value can sit inside a SQL string
                ' literal.
                vWhere = vWhere & " and a.C06 ='" & Replace(CStr(Me.ComboC06.SelectedValue), "'", "''") & "'"
            End If
            ' Range filters here apply only when both bounds are filled; a single bound is
            ' ignored.
            If Fun_App10.Trim(Me.TxtA01L.Text) <> "" And Fun_App10.Trim(Me.TxtA01R.Text) <> "" Then
                vWhere = vWhere & " and a.A01 between " & SqlInsert(Me.TxtA01L.Text, False) & " and " & SqlInsert(Me.TxtA01R.Text, False) & ""
            End If
            If Fun_App10.Trim(Me.TxtC08.Text) <> "" Then
                ' Ft_Like is called with "" for the first condition and "or" for the others, which
                ' makes the block an OR across the listed columns. Here C08 or C09 can match.
                vWhere = vWhere & " and (" & Ft_Like("", "a.C08", Me.TxtC08.Text) & Ft_Like("or", "a.C09", Me.TxtC08.Text) & ")"
            End If
            If Fun_App10.Trim(Me.TxtC07.Text) <> "" Then
                vWhere = vWhere & " and " & Ft_Like("", "a.C07", Me.TxtC07.Text)
            End If
            If Fun_App10.Trim(Me.TxtC02.Text) <> "" Then
                vWhere = vWhere & " and (" & Ft_Like("", "a.C02", Me.TxtC02.Text) & Ft_Like("or", "a.C03", Me.TxtC02.Text) & ")"
            End If
            If Fun_App10.Trim(Me.TxtC01.Text) <> "" Then
                vWhere = vWhere & " and (" & Ft_Like("", "a.C01", Me.TxtC01.Text) & Ft_Like("or", "a.C36", Me.TxtC01.Text) & Ft_Like("or", "a.C37", Me.TxtC01.Text) & ")"
            End If

            If Fun_App10.Trim(Me.ComboC24.SelectedValue) <> "" Then
                vWhere = vWhere & " and a.C24='" & Replace(CStr(Me.ComboC24.SelectedValue), "'", "''") & "'"
            End If
            ' The "/" and "_" characters are stripped before the emptiness test, so an input that
            ' contains only those characters counts as empty.
            If Fun_App10.Trim(Me.TxtC04L.Text).Replace("/", "").Replace("_", "") <> "" And Fun_App10.Trim(Me.TxtC04R.Text).Replace("/", "").Replace("_", "") <> "" Then
                ' Only the last five characters of C04 are compared, so the range matches on the
                ' tail of the stored value and ignores the leading part.
                vWhere = vWhere & " and right(a.C04,5) between " & SqlInsert(Me.TxtC04L.Text, False) & " and " & SqlInsert(Me.TxtC04R.Text, False) & ""
            End If
            If Fun_App10.Trim(Me.TxtC17.Text) <> "" Then
                vWhere = vWhere & " and " & Ft_Like("", "a.C17", Me.TxtC17.Text)
            End If
            If Fun_App10.Trim(Me.TxtC20.Text) <> "" Then
                vWhere = vWhere & " and (" & Ft_Like("", "a.C20", Me.TxtC20.Text) & Ft_Like("or", "a.C40", Me.TxtC20.Text) & Ft_Like("or", "a.C41", Me.TxtC20.Text) & ")"
            End If
            If Fun_App10.Trim(Me.TxtC15.Text) <> "" Then
                vWhere = vWhere & " and (" & Ft_Like("", "a.C15", Me.TxtC15.Text) & Ft_Like("or", "a.C47", Me.TxtC15.Text) & ")"
            End If


            Dim oldTyp As String = ""
            If Fun_App10.Trim(Me.ComboC42.SelectedValue) <> "" Then
                oldTyp = Fun_App10.Trim(Me.ComboC42.SelectedValue)
                ' The value "**********" is a marker that selects customers whose C42 is empty,
                ' not a literal C42 value.
                If oldTyp = "**********" Then
                    vWhere = vWhere & " and a.C42=''"
                Else
                    vWhere = vWhere & " and a.C42='" & Replace(CStr(Me.ComboC42.SelectedValue), "'", "''") & "'"
                End If
            End If


            ' Unlike the other filters, C32 is always applied, using whatever ComboC32 currently
            ' holds.
            vWhere = vWhere & " and a.C32='" & Replace(CStr(Me.ComboC32.SelectedValue), "'", "''") & "'"

            ' The txtC35 boxes serve two purposes. When sType is "0" they bound a.C35 here. When
            ' sType is "1" they bound the visit count 累計消費次 in the staging query further down.
            If Me.txtC35L.Text.Trim <> "" And Me.txtC35R.Text.Trim <> "" Then
                If IsNumeric(Me.txtC35L.Text.Trim) And IsNumeric(Me.txtC35R.Text.Trim) Then
                    If Me.sType = "0" Then
                        vWhere = vWhere & " and a.C35 between " & SqlInsert(Me.txtC35L.Text.Trim, True) & " and " & SqlInsert(Me.txtC35R.Text.Trim, True) & ""
                    End If
                End If
            End If


            Dim tDate As String
            ' The C38/C39 filter is used only when Fun_Days.PuC705 is not "A".
            If Fun_Days.PuC705 <> "A" Then '離開日
                tDate = ""
                ' An empty ComboDay keeps customers whose date is strictly before today. A value N
                ' keeps only those whose date equals today plus N days, for example N=7 means
                ' exactly one week ahead.
                If Me.ComboDay.SelectedValue = "" Then
                    tDate = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    tDate = Now.AddDays(Me.ComboDay.SelectedValue).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                End If
                ' ComboCard "A" tests C38 and "B" tests C39. Any other value adds no date filter,
                ' although tDate is still computed.
                If Me.ComboCard.SelectedValue = "A" Then

                    If Me.ComboDay.SelectedValue = "" Then
                        ' The <>'' test drops empty dates, which would otherwise pass the string
                        ' comparison "<".
                        vWhere = vWhere & " and a.C38<>'' "
                        vWhere = vWhere & " and a.C38<'" & tDate & "'"
                    Else
                        vWhere = vWhere & " and a.C38<>'' "
                        vWhere = vWhere & " and a.C38='" & tDate & "'"
                    End If
                ElseIf Me.ComboCard.SelectedValue = "B" Then

                    If Me.ComboDay.SelectedValue = "" Then
                        vWhere = vWhere & " and a.C39<>'' "
                        vWhere = vWhere & " and a.C39<'" & tDate & "'"
                    Else
                        vWhere = vWhere & " and a.C39<>'' "
                        vWhere = vWhere & " and a.C39='" & tDate & "'"
                    End If
                End If
            End If

            ' The keyword is OR-matched across 20 columns inside one parenthesised group. This
            ' keeps it from mixing with the surrounding AND filters.
            If Me.txtKW.Text.Trim <> "" Then
                vWhere = vWhere & " and (" & Ft_Like("", "a.C02", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.A01", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C03", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C07", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C08", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C09", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C01", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C36", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C37", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C17", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C20", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C40", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C41", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C15", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C47", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C14", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C19", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C22", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C43", Me.txtKW.Text)
                vWhere = vWhere & Ft_Like("or", "a.C44", Me.txtKW.Text) & ")"
            End If
            If Fun_App10.Trim(Me.txtD1.Text) <> "" And Fun_App10.Trim(Me.txtD2.Text) <> "" Then
                ' ckDate selects C53 and otherwise C52. Only the first 10 characters of the chosen
                ' column are compared against txtD1..txtD2.
                If Me.ckDate.Checked = True Then
                    vWhere = vWhere & " and left(a.C53,10) between " & SqlInsert(Me.txtD1.Text, False) & " and " & SqlInsert(Me.txtD2.Text, False) & ""
                Else
                    vWhere = vWhere & " and left(a.C52,10) between " & SqlInsert(Me.txtD1.Text, False) & " and " & SqlInsert(Me.txtD2.Text, False) & ""
                End If
            End If

            Sql = ""
            ' This select becomes the inner source of the staging table. It carries every column
            ' from prcHand plus the joined 服務員.
            Sql = " select " & prcHand & " from (TBA037 a left join TBA007 b on a.C24=b.A01) " & vWhere
            '-----------------------------------------------------------------
            subSql = "select a.*,"

            '累計到期金額
            subSql = subSql & Ft_Cdbl("0") & " as 應收帳款到期金額總計,"
            '==================================================================================
            '區間消費金額
            subSql = subSql & Ft_Cdbl("0") & " as 區間消費,"
            '區間購買明細
            Select Case Fun_Days.PubDBType
                Case "ACCESS"
                    ' The empty string is given an explicit text type, using cstr on Access and
                    ' nvarchar(4000) elsewhere. Item names appended later then fit in a string
                    ' column instead of one sized for an empty literal.
                    subSql = subSql & " cstr(" & "''" & ")" & " as 區間購買明細"
                Case Else
                    subSql = subSql & " cast(" & "''" & " as nvarchar(4000))" & " as 區間購買明細"
            End Select
            '==================================================================================

            subSql = subSql & " into " & Ft_Tb("TBA037_181218_In") & " from (select a.*," & Ft_IIF_Isnull("b.次數", "0") & " as 累計消費次" & " from ((" & Sql & ") as a"
            ' Counts every TBB009 row per customer code C04 as 次數. Ft_IIF_Isnull turns a missing
            ' match into 0 as 累計消費次.
            subSql = subSql & " left join ( select C04,Count(*) as 次數 from TBB009 group by C04 ) as b on  a.A01=b.C04)) as a "
            subSql = subSql & " inner join " & Ft_TableTemp("TBA037Temp") & " as b on a.A01=b.A01"

            subSql = subSql & " where 1=1"
            If Me.sType = "1" Then
                If Fun_App10.Trim(Me.txtC35L.Text) <> "" And Fun_App10.Trim(Me.txtC35R.Text) <> "" Then

                    subSql = subSql & " and 累計消費次 between " & SqlInsert(Me.txtC35L.Text.Trim, True) & " and " & SqlInsert(Me.txtC35R.Text.Trim, True) & ""

                End If
            End If

            ' Customers with no TBB009 rows at all are excluded when a date range is set and
            ' ListBox2 has no items.
            If Me.ListBox2.Items.Count <= 0 Then
                If Fun_App10.Trim(Me.TxtC33L.Text) <> "" And Fun_App10.Trim(Me.TxtC33R.Text) <> "" Then
                    subSql = subSql & " and 累計消費次<>0 "
                End If
            End If
            If Me.ComboWarehouse.SelectedValue <> "" Then
                ' Restricts the result to customers who have at least one TBB009 row whose C43
                ' equals the chosen ComboWarehouse value.
                subSql = subSql & " and a.A01 in (Select C04 from TBB009 where C43='" & Replace(CStr(Me.ComboWarehouse.SelectedValue), "'", "''") & "' and C04<>'' group by C04) "
            End If
            subSql = subSql & " order by a.A01"

            AdoConn1.objCmd.CommandText = subSql
            AdoConn1.objCmd.ExecuteNonQuery()


            vApl = 3
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪

            '====================================================================================
            '應收帳款到期-------------------------------------------------------------------------
            Dim vUp As String = ""
            Dim MyDate As DataTable = New DataTable
            ' Is given the staging table's name after it has been created. If it returns False,
            ' its message in vUp becomes Err.Description, and Err.Raise sends control to the
            ' Catch, which passes the message back through msgx.
            If Fun_App10.fun_整批收款Flag( _
            AdoConn1, MyDate, "A", "", vUp, "TBA037_181218_In") = False Then
                Err.Description = vUp
                Err.Raise(1)
            End If


            '====================================================================================
            '區間消費--------------------------------------------------------------------------------
            vApl = 4
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪


            ' The period spending steps run only when both TxtC33 dates are present. Otherwise
            ' 區間消費 stays at its placeholder 0.
            If Me.TxtC33L.Text.Trim <> "" And Me.TxtC33R.Text.Trim <> "" Then


                ' The first SELECT INTO defines TBB009_190411_In's columns. The INSERT below must
                ' then produce a matching A01 and amount pair.
                Msg = " select C04 as A01,sum(C11+C10+C26-C14-C25) as 區間消費 "
                Msg = Msg & String.Format(" into {0} from TBB009 ", Ft_Tb("TBB009_190411_In"))
                Msg = Msg & String.Format(" where C01 between {0} and {1}", SqlInsert(Me.TxtC33L.Text, False), SqlInsert(Me.TxtC33R.Text, False))
                Msg = Msg & " group by C04"
                AdoConn1.objCmd.CommandText = Msg
                AdoConn1.objCmd.ExecuteNonQuery()


                Msg = " insert into " & Ft_Tb("TBB009_190411_In")
                ' TBB009R amounts are entered as negative sums. For example, 1000 from TBB009 and
                ' 200 from TBB009R leave rows 1000 and -200 for one customer.
                Msg = Msg & " select C04 as A01,-sum(C11+C10) as 區間消費 "
                Msg = Msg & " from TBB009R "
                Msg = Msg & String.Format(" where C01 between {0} and {1}", SqlInsert(Me.TxtC33L.Text, False), SqlInsert(Me.TxtC33R.Text, False))
                Msg = Msg & " group by C04"

                AdoConn1.objCmd.CommandText = Msg
                AdoConn1.objCmd.ExecuteNonQuery()


                ' Collapses the two rows per customer into one, so the example above becomes 800.
                Msg = " select A01,sum(區間消費) as 區間消費 into " & Ft_Tb("TBB009_190411_In_sum") & " from " & Ft_Tb("TBB009_190411_In")
                Msg = Msg & " group by A01"
                AdoConn1.objCmd.CommandText = Msg
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Customers with no TBB009 or TBB009R rows in the range get no matching row here
                ' and keep 0.
                Msg = Ft_Update_Join(Ft_Tb("TBA037_181218_In"), Ft_Tb("TBB009_190411_In_sum"), "a.區間消費=b.區間消費", "a.A01=b.A01")
                AdoConn1.objCmd.CommandText = Msg
                AdoConn1.objCmd.ExecuteNonQuery()
            End If
            '============================================================================
            vApl = 5
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪


            '================================================================================
            Msg = " select * from " & Ft_TableTemp("TBA037_181218_In") & " where 1=1 "

            ' TxtMoney filters only when it converts to an integer greater than 0, and then keeps
            ' rows with 應收帳款到期金額總計 strictly above that value.
            If Me.TxtMoney.Text.Trim <> "" Then
                If IsNumeric_X(Me.TxtMoney.Text) Then
                    If CINT_X(Me.TxtMoney.Text) > 0 Then
                        Msg = Msg & " and  應收帳款到期金額總計>" & CINT_X(Me.TxtMoney.Text).ToString
                    End If
                End If
            End If

            ' The spending range is inclusive and is enabled only by a nonzero upper bound. With
            ' an upper bound of 0 the lower bound is ignored as well.
            If CDBL_X(Me.TxtC33AmtR.Text) <> 0 Then

                Msg = Msg & " and  區間消費 >= " & CDBL_X(Me.TxtC33AmtL.Text).ToString
                Msg = Msg & " and  區間消費 <= " & CDBL_X(Me.TxtC33AmtR.Text).ToString
            End If
            '結果
            AdoConn1.objCmd.CommandText = Msg
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' From here on the work tables are no longer read, except by the item query below,
            ' which still joins the staging table.
            AdoConn1.objAdapt.Fill(myTable)

            vApl = 6
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪

            ' Keying on A01 allows Rows.Find below. A01 must be unique in the result, because a
            ' duplicate makes this line throw and the function return False.
            myTable.PrimaryKey = New DataColumn() {myTable.Columns("A01")}


            '------區間購買---------------------------------------------------------------------------------
            If Me.TxtC33L.Text.Trim <> "" And Me.TxtC33R.Text.Trim <> "" Then
                Dim myTable2 As New DataTable
                Dim chkNo As String
                Dim ck As Integer
                chkNo = ""
                ck = -1
                ' Returns each distinct pair of customer and item name within the period, limited
                ' to customers in the staging table.
                Msg = " select a.C04 as A01,c.C01 as ItemName from (((TBB009 a "
                Msg = Msg & " inner join TBB011 b on a.A01=b.A01)"
                Msg = Msg & " inner join TBA011 c on b.C01=c.A01)"
                Msg = Msg & " inner join " & Ft_Tb("TBA037_181218_In") & " d on d.A01=a.C04)"
                Msg = Msg & " where a.C04<>''"
                Msg = Msg & String.Format(" and a.C01 between {0} and {1}", SqlInsert(Me.TxtC33L.Text, False), SqlInsert(Me.TxtC33R.Text, False))
                Msg = Msg & " group by a.C04,c.C01"
                ' Ordering by customer keeps each customer's rows together. The row lookup then
                ' runs only when the customer changes.
                Msg = Msg & " order by a.C04"

                '結果
                AdoConn1.objCmd.CommandText = Msg
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(myTable2)

                For i As Integer = 0 To myTable2.Rows.Count - 1
                    If chkNo.Trim <> Fun_App10.Trim(myTable2.Rows(i).Item("A01")) Then
                        chkNo = myTable2.Rows(i).Item("A01")
                        ' Find returns no row for a customer removed by the TxtMoney or amount
                        ' filters, so ck becomes -1 and that customer's items are skipped.
                        ck = myTable.Rows.IndexOf(myTable.Rows.Find(New Object() {chkNo}))
                    End If
                    If ck <> -1 Then
                        ' Names are appended, each followed by a comma. For example, items apple
                        ' and pear give "apple,pear,".
                        myTable.Rows(ck).Item("區間購買明細") = myTable.Rows(ck).Item("區間購買明細") & Fun_App10.Trim(myTable2.Rows(i).Item("ItemName")) & ","
                    End If
                    ' The form repaints on rows 0, 10, 20 and so on, so a long item list does not
                    ' freeze the form.
                    If i Mod 10 = 0 Then
                        System.Windows.Forms.Application.DoEvents() '重繪 
                    End If
                Next
            End If

            vApl = 7
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪


            ' The final drops run only on success, after all data has been copied into myTable in
            ' memory.
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBA037_181218_In") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBA037Temp") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBB009_190411_In") + " ", 0, False, "")
            Fun_Days.Exec_Sql(AdoConn1, "drop table " + Ft_Tb("TBB009_190411_In_sum") + " ", 0, False, "")


            ' The caller's previous table is emptied, and then re_tb is pointed at a copy of the
            ' new result.
            re_tb.Rows.Clear()
            re_tb = myTable.Copy
            vApl = 9
            Fun_App.Show_Label(Me.lblSend2, "請稍後..." + vApl.ToString + "/10", True)
            System.Windows.Forms.Application.DoEvents() '重繪


        Catch ex As Exception
            ' Err.Description holds either the caught exception's message or vUp when the failure
            ' came from the Err.Raise above.
            msgx = Err.Description
            Return False
        Finally
            ' Runs on both success and failure, so sub_FormLoadMose(True) from the start is always
            ' matched with a False call.
            Fun_Days.sub_FormLoadMose(False)
        End Try
        Return True
    End Function
End Class
