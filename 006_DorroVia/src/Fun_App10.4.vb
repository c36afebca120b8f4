' Builds batch vendor-payment summaries from temporary tables, reads the last-editor line for many
' document types, and runs multi-select pick dialogs whose choices feed report filters.
' fun_整批付款Flag drops and recreates two work tables, fills and reshapes them in one SQL batch,
' reads the totals into the caller's DataTable, then drops them again. fun_User最後修改者資訊 picks the
' table and columns by a type code and formats a single label. The three _Prnfrom dialogs store
' the chosen names in a TextBox's Text and the processed codes in its Tag. The two
' _PrnfromGetvalue subs later read the Tag first and fall back to the combo or single textbox.
Partial Module Fun_App10
    ''' <summary>
    ''' Returns True and fills mydt2 with one row per vendor (C02), name and grace-day value: amt1
    ''' is the open amount still within the grace days, amt2 the amount past it. On any exception it
    ''' returns False with the error text in ErrMessage. strWhInsql is pasted unchanged into an IN
    ''' (...) list.
    ''' </summary>
    Public Function fun_整批付款Flag(ByRef DB As EZTSlogic.ClassDB, ByRef mydt2 As DataTable, ByVal strType As String, ByVal strWhInsql As String, ByRef ErrMessage As String) As Boolean
        'strType A:逾期顯示到期資料 B未到期資料
        'strWhInsql=" a.C18 in (倉庫)
        Dim strSql0 As String
        Dim cmd As New System.Text.StringBuilder 'create an instance of the StringBuilder
        Try
            ' Clears work tables left by an earlier run, because the SELECT ... INTO statements
            ' below fail if their target table already exists.
            cmd.AppendLine("drop table " & Ft_Tb("171115_整批付款List"))
            cmd.AppendLine("drop table " & Ft_Tb("171115_整批付款"))
            Call Exec_Sql(DB, cmd, 0, False, "")
            cmd.Clear()
            ' First work table: one row per a.C01, vendor and vendor name, holding the open amount
            ' (C16 - C17). msgday starts as the default from PuC747, and Tradday and Expiredday
            ' both start as the Ft_datediff value between a.C01 and Cdays().
            strSql0 = " SELECT a.C01,a.C02,b.C01 as C02N,SUM(a.C16 - a.C17) as money1," & Ft_Cdbl(PuC747) & " as msgday,"
            strSql0 = strSql0 & Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Tradday,"
            strSql0 = strSql0 & Ft_datediff(3, "a.C01", "'" & Cdays() & "'") & " as Expiredday"
            ' The left join keeps rows whose vendor has no TBA006 match; their name comes back
            ' NULL and is blanked just below.
            strSql0 = strSql0 & " into " & Ft_Tb("171115_整批付款") & " From TBB014 a left join TBA006 b on a.C02=b.A01"
            ' The filter applies to each row before grouping, so only rows with a positive open
            ' amount are summed.
            strSql0 = strSql0 & " where a.C16 - a.C17 > 0"
            If Trim(strWhInsql) <> "" Then
                strSql0 = strSql0 & " and a.C18 in (" & strWhInsql & ")"
            End If
            strSql0 = strSql0 & " group by a.C01,a.C02,b.C01"
            cmd.AppendLine(strSql0)
            ' Replaces NULL vendor names with '' so the name column never carries NULL into the
            ' list table or the result.
            strSql0 = " update " & Ft_Tb("171115_整批付款") & " set C02N='' where C02N is null"
            cmd.AppendLine(strSql0)
            '==================================================================
            '以廠商參數當月預付期天數或參數
            If PuC769 = "A" Then
                ' When PuC769 is "A", each vendor's own TBA006.C25 replaces the default msgday.
                ' Vendors whose C25 is 0 keep the default.
                strSql0 = Ft_Update_Join(Ft_Tb("171115_整批付款"), "TBA006", "a.msgday=b.C25", "a.C02=b.A01", "b.C25 <> 0")
                cmd.AppendLine(strSql0)
            End If
            '==================================================================
            strSql0 = " update " & Ft_Tb("171115_整批付款") & " set Expiredday=Expiredday-msgday"
            cmd.AppendLine(strSql0)
            strSql0 = " update " & Ft_Tb("171115_整批付款") & " set Expiredday=0 where Expiredday<=0"
            cmd.AppendLine(strSql0)
            '------------------------------------
            If strType = "A" Then
                strSql0 = " Delete From " & Ft_Tb("171115_整批付款") & " where  Tradday <=msgday"
                cmd.AppendLine(strSql0)
            ElseIf strType = "B" Then
                strSql0 = " Delete From" & Ft_Tb("171115_整批付款") & " where  Tradday >msgday"
                cmd.AppendLine(strSql0)
            End If
            '------------------------------------
            strSql0 = " select sum(money1) as money1,sum(money1) as money2,C02,C02N,msgday,max(Expiredday) as Expiredday into " & Ft_Tb("171115_整批付款List")
            strSql0 = strSql0 & " from " & Ft_Tb("171115_整批付款") & " where Tradday <=msgday"
            strSql0 = strSql0 & " group by C02,C02N,msgday"
            cmd.AppendLine(strSql0)
            ' At this point the list table holds only the within-msgday rows, so this clears their
            ' money2 and leaves money1 as the on-time amount.
            strSql0 = "update " & Ft_Tb("171115_整批付款List") & " set money2=0"
            cmd.AppendLine(strSql0)
            ' Adds the past-msgday rows with money1 = 0 and the sum in money2. The max Expiredday
            ' gives the most overdue day count per vendor.
            strSql0 = " insert into " & Ft_Tb("171115_整批付款List") & " (money1,money2,C02,C02N,msgday,Expiredday)"
            strSql0 = strSql0 & " select 0,sum(money1)as money2,C02,C02N,msgday,max(Expiredday) as Expiredday from " & Ft_Tb("171115_整批付款") & " where Tradday >msgday"
            strSql0 = strSql0 & " group by C02,C02N,msgday"
            cmd.AppendLine(strSql0)
            ' The whole batch runs in one call, and its order matters: msgday must be final before
            ' Expiredday is reduced, and money2 must be zeroed before the overdue rows are
            ' inserted.
            Call Exec_Sql(DB, cmd, 0, True, "")

            ' Regrouping merges a vendor's on-time and overdue rows. With msgday 30, 500 at
            ' Tradday 10 and 200 at Tradday 45 give one row with amt1 500, amt2 200 and Expiredday
            ' 15, ordered by vendor.
            strSql0 = " Select C02,C02N,sum(money1) as amt1,sum(money2) as amt2,msgday as Qty,max(Expiredday) as Expiredday from " & Ft_Tb("171115_整批付款List")
            strSql0 = strSql0 & " Group by C02,C02N,msgday"
            strSql0 = strSql0 & " order by C02"
            ' The read goes through AdoConn1 rather than DB. Fill adds rows to whatever mydt2
            ' already holds.
            AdoConn1.objCmd.CommandText = strSql0
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            '刪除TEMP檔
            cmd.Clear()
            ' Removes both work tables after the result has been read.
            cmd.AppendLine("drop table " & Ft_Tb("171115_整批付款List"))
            cmd.AppendLine("drop table " & Ft_Tb("171115_整批付款"))
            Call Exec_Sql(DB, cmd, 0, True, "")
        Catch ex As Exception
            ErrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns a label such as "&lt;最後異動 text&gt; &lt;time&gt; &lt;editor name&gt;" for one
    ''' document, or "" when nothing is found, the type code is not listed, or any error occurs.
    ''' Each document type stores its edit time and editor key in different columns, and the editor
    ''' name is always looked up from TBA002.
    ''' </summary>
    Public Function fun_User最後修改者資訊(ByVal DB As EZTSlogic.ClassDB, ByVal sType As String, ByVal sNO As String, Optional ByVal bytbName As String = "") As String
        '最後修改者資訊傳入資料
        '2:調撥單
        Dim cmd As New System.Text.StringBuilder
        Dim ReturnValue As String = ""
        Dim myds1 As New DataTable
        Dim retTime As String = ""
        Dim strEdit As String = ""
        Try
            cmd.Clear()
            myds1.Clear()
            ' Each case differs only in table name and the two column names. An unlisted sType
            ' runs no query, leaving myds1 empty so the result is "".
            Select Case sType
                Case "1"  '調整單
                    cmd.AppendLine("select a.C82 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB009L a left join TBA002 b on a.C84=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "2"  '調撥單
                    cmd.AppendLine("select a.C82 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB009L a left join TBA002 b on a.C84=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "3" '借貨單
                    cmd.AppendLine("select a.C82 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB009Q a left join TBA002 b on a.C84=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "4" '盤點
                    ' For type "4", bytbName lets the caller read the same C57/C59 columns from
                    ' another table instead of TBB009.
                    If bytbName.Trim = "" Then
                        cmd.AppendLine("select a.C57 as EditTime,b.C01 as EditName")
                        cmd.AppendLine("from TBB009 a left join TBA002 b on a.C59=b.A01")
                        cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    Else
                        cmd.AppendLine("select a.C57 as EditTime,b.C01 as EditName")
                        cmd.AppendLine("from " & bytbName & " a left join TBA002 b on a.C59=b.A01")
                        cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    End If
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "5"  '借貨歸還
                    cmd.AppendLine("select a.C57 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB009R a left join TBA002 b on a.C59=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "6"  '領料單
                    cmd.AppendLine("select a.C17 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB022 a left join TBA002 b on a.C19=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "7"  '驗收單
                    cmd.AppendLine("select a.C27 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB014 a left join TBA002 b on a.C29=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "8"  '發票
                    cmd.AppendLine("select a.C17 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB016 a left join TBA002 b on a.C19=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "9"  '出貨單
                    cmd.AppendLine("select a.C13 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB018 a left join TBA002 b on a.C15=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "10"  '訂單單
                    cmd.AppendLine("select a.C12 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB020 a left join TBA002 b on a.C14=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "11"  '進貨單
                    cmd.AppendLine("select a.C18 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB006 a left join TBA002 b on a.C20=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "12"  '報價單
                    cmd.AppendLine("select a.C09 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB107 a left join TBA002 b on a.C11=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "13"  '商品基本資料
                    cmd.AppendLine("select a.C62 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBA011 a left join TBA002 b on a.C64=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                ' "13WH" reads a second edit-time and editor pair (C67/C68) from the same item
                ' table as case "13".
                Case "13WH" '個別倉儲設定 20200117
                    cmd.AppendLine("select a.C67 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBA011 a left join TBA002 b on a.C68=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "14" '修理單
                    cmd.AppendLine("select a.C21 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB012 a left join TBA002 b on a.C23=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "15" '領料退回單
                    cmd.AppendLine("select a.C17 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB022Q a left join TBA002 b on a.C19=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "16" '領料作廢單
                    cmd.AppendLine("select a.C17 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB022L a left join TBA002 b on a.C19=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "TBB165" 'PO班次班別安排設定表 (TBB165)
                    cmd.AppendLine("select a.C15 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB165 a left join TBA002 b on a.C17=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "TBB167" 'PO生產工作安排設定表 (TBB167)
                    cmd.AppendLine("select a.C14 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB167 a left join TBA002 b on a.C16=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "TBB169" 'PO生產工作安排實績表 (TBB169)
                    cmd.AppendLine("select a.C14 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB169 a left join TBA002 b on a.C16=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "TBB171" 'MO生產工作安排實績表 (TBB171)
                    cmd.AppendLine("select a.C14 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB171 a left join TBA002 b on a.C16=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "18" '3.2.14 託外消耗表 20180115
                    cmd.AppendLine("select a.C20 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB154 a left join TBA002 b on a.C22=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)
                Case "TBB163"
                    'PO生產日報進度資料通知表
                    cmd.AppendLine("select a.C17 as EditTime,b.C01 as EditName")
                    cmd.AppendLine("from TBB163 a left join TBA002 b on a.C19=b.A01")
                    cmd.AppendLine(String.Format("where a.A01={0}", SqlInsert(sNO, False)))
                    myds1 = DB.GetDataTable(DB, cmd.ToString, retTime)

            End Select
            If myds1.Rows.Count > 0 Then
                ' A time of 19 or more characters, laid out like "yyyy-MM-dd HH:mm:ss", loses its
                ' last 3 characters (":ss") and then its first 5 ("yyyy-"), leaving "MM-dd HH:mm".
                ' Shorter values are shown as stored.
                If Trim(myds1.Rows(0).Item("EditTime") & "").Length >= 19 Then
                    retTime = Trim(myds1.Rows(0).Item("EditTime") & "")
                    retTime = retTime.Substring(0, retTime.Length - 3)
                    retTime = retTime.Substring(5)
                Else
                    retTime = Trim(myds1.Rows(0).Item("EditTime") & "")
                End If
                ReturnValue = fw("最後異動") & " " & retTime & " " & Trim(myds1.Rows(0).Item("EditName") & "")
                ' When both time and name are blank, only the label remains after trimming, so the
                ' label is dropped as well.
                If ReturnValue.Trim = fw("最後異動") Then
                    ReturnValue = ""
                End If
            Else
                ReturnValue = ""

            End If
        Catch ex As Exception
            ReturnValue = ""

        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Opens the item-category multi-select dialog and records the choice on TxtType: Text gets the
    ''' comma-joined names and Tag gets the comma-joined codes, each passed through SqlInsert. This
    ''' is the comma-separated shape used inside an IN (...) list. TxtType is cleared first, so
    ''' cancelling the dialog leaves it empty and unchanged in size and position.
    ''' </summary>
    Public Sub gItemTypeAll_Prnfrom(ByRef brobjfrom As Form, ByRef ComboType分類 As ComboBox, ByRef TxtType As TextBox, Optional ByVal Combo值 As String = "", Optional ByVal opt_商品服務 As String = "I")
        '多選商品分類
        Dim objGood As New frmSelectItemType
        Dim aryValues() As String = Nothing                         '商品基本資料
        Dim bln有資料 As Boolean = False
        Dim strNooptList As String = ""
        Dim strNoptValueList As String = ""
        Try
            TxtType.Text = ""
            TxtType.Tag = ""
            TxtType.BackColor = UnLockColor
            ' Resets the combo to the caller's value before the dialog opens, so a new selection
            ' always starts from that value.
            ComboType分類.SelectedValue = Combo值
            objGood.Owner = brobjfrom
            ' gHelp fills aryValues with entries of the form "code|@|name". opt_商品服務 is passed
            ' straight through to the dialog.
            If objGood.gHelp(aryValues, opt_商品服務) Then
                If aryValues.Length > 0 Then
                    ' Only the first entry is checked for blank. One blank first entry counts as
                    ' "nothing chosen".
                    If Trim(aryValues(0)) <> "" Then
                        Dim ItemValues() As String
                        For Monc = 0 To aryValues.Length - 1
                            ' An entry without "|@|" makes ItemValues(1) fail, and the Catch then
                            ' hides and clears TxtType.
                            ItemValues = Split(aryValues(Monc), "|@|")
                            strNoptValueList = strNoptValueList & String.Format("{0},", SqlInsert(ItemValues(0), False))
                            strNooptList = strNooptList & String.Format("{0},", ItemValues(1))
                            bln有資料 = True
                        Next
                    End If
                End If
            End If
            ' The Finally block still disposes the dialog if an error happens before this Close.
            objGood.Close()
            If strNoptValueList.Length > 0 Then
                ' Drops the trailing comma from each list, so "A,B," becomes "A,B". The check on
                ' the code list also covers the name list, because both grow together.
                strNoptValueList = strNoptValueList.Substring(0, strNoptValueList.Length - 1)
                strNooptList = strNooptList.Substring(0, strNooptList.Length - 1)
            End If
            TxtType.Text = strNooptList
            TxtType.Tag = strNoptValueList
            ' When something was chosen, the textbox is laid over the combo at the combo's
            ' position and made 20 pixels narrower than it.
            If bln有資料 = True Then
                TxtType.Visible = True
                TxtType.Left = ComboType分類.Left
                TxtType.Top = ComboType分類.Top
                TxtType.Width = ComboType分類.Width - 20
            End If
        Catch ex As Exception
            TxtType.Visible = False
            TxtType.Text = ""
            TxtType.Tag = ""
        Finally
            objGood.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the item-category version, using the customer-category dialog, whose gHelp
    ''' takes no option argument.
    ''' </summary>
    Public Sub gCusTypeAll_Prnfrom(ByRef brobjfrom As Form, ByRef ComboType分類 As ComboBox, ByRef TxtType As TextBox, Optional ByVal Combo值 As String = "")
        '多選客戶分類
        Dim objKind As New frmSelectCusType
        Dim aryValues() As String = Nothing
        Dim bln有資料 As Boolean = False
        Dim strNooptList As String = ""
        Dim strNoptValueList As String = ""
        Try
            TxtType.Text = ""
            TxtType.Tag = ""
            TxtType.BackColor = UnLockColor
            ComboType分類.SelectedValue = Combo值
            objKind.Owner = brobjfrom
            If objKind.gHelp(aryValues) Then
                If aryValues.Length > 0 Then
                    If Trim(aryValues(0)) <> "" Then
                        Dim ItemValues() As String
                        For Monc = 0 To aryValues.Length - 1
                            ItemValues = Split(aryValues(Monc), "|@|")
                            strNoptValueList = strNoptValueList & String.Format("{0},", SqlInsert(ItemValues(0), False))
                            strNooptList = strNooptList & String.Format("{0},", ItemValues(1))
                            bln有資料 = True
                        Next
                    End If
                End If
            End If
            objKind.Close()
            If strNoptValueList.Length > 0 Then
                strNoptValueList = strNoptValueList.Substring(0, strNoptValueList.Length - 1)
                strNooptList = strNooptList.Substring(0, strNooptList.Length - 1)
            End If
            TxtType.Text = strNooptList
            TxtType.Tag = strNoptValueList
            If bln有資料 = True Then
                TxtType.Visible = True
                TxtType.Left = ComboType分類.Left
                TxtType.Top = ComboType分類.Top
                TxtType.Width = ComboType分類.Width - 20
            End If
        Catch ex As Exception
            TxtType.Visible = False
            TxtType.Text = ""
            TxtType.Tag = ""
        Finally
            objKind.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow again, using the warehouse dialog. The code list in Tag suits a warehouse IN (...)
    ''' filter such as strWhInsql.
    ''' </summary>
    Public Sub gWHAll_Prnfrom(ByRef brobjfrom As Form, ByRef ComboType分類 As ComboBox, ByRef TxtType As TextBox, Optional ByVal Combo值 As String = "")
        '多選倉庫
        Dim objKind As New frmSelectWHType
        Dim aryValues() As String = Nothing
        Dim bln有資料 As Boolean = False
        Dim strNooptList As String = ""
        Dim strNoptValueList As String = ""
        Try
            TxtType.Text = ""
            TxtType.Tag = ""
            TxtType.BackColor = UnLockColor
            ComboType分類.SelectedValue = Combo值
            objKind.Owner = brobjfrom
            If objKind.gHelp(aryValues) Then
                If aryValues.Length > 0 Then
                    If Trim(aryValues(0)) <> "" Then
                        Dim ItemValues() As String
                        For Monc = 0 To aryValues.Length - 1
                            ItemValues = Split(aryValues(Monc), "|@|")
                            strNoptValueList = strNoptValueList & String.Format("{0},", SqlInsert(ItemValues(0), False))
                            strNooptList = strNooptList & String.Format("{0},", ItemValues(1))
                            bln有資料 = True
                        Next
                    End If
                End If
            End If
            objKind.Close()
            If strNoptValueList.Length > 0 Then
                strNoptValueList = strNoptValueList.Substring(0, strNoptValueList.Length - 1)
                strNooptList = strNooptList.Substring(0, strNooptList.Length - 1)
            End If
            TxtType.Text = strNooptList
            TxtType.Tag = strNoptValueList
            If bln有資料 = True Then
                TxtType.Visible = True
                TxtType.Left = ComboType分類.Left
                TxtType.Top = ComboType分類.Top
                TxtType.Width = ComboType分類.Width - 20
            End If
        Catch ex As Exception
            TxtType.Visible = False
            TxtType.Text = ""
            TxtType.Tag = ""
        Finally
            objKind.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads a filter set up by one of the _Prnfrom subs. A non-blank Tag wins and supplies the
    ''' ready-made code list and names. It relies on Tag having been set, as those subs always do.
    ''' </summary>
    Public Sub gItemTypeAll_PrnfromGetvalue(ByRef ComboType As ComboBox, ByRef TxtType As TextBox, ByRef strComboType As String, ByRef strComboTypeName As String)
        If TxtType.Tag.ToString.Trim <> "" Then
            strComboType = TxtType.Tag
            strComboTypeName = TxtType.Text
        Else
            ' With an empty combo value, strComboType is not assigned, so the caller's previous
            ' value stays. The name is always taken from the combo text.
            If Trim(ComboType.SelectedValue & "") <> "" Then
                strComboType = String.Format("{0}", SqlInsert(ComboType.SelectedValue, False))
            End If
            strComboTypeName = ComboType.Text
        End If
    End Sub
    '20190813 function 共用
    Public Sub gItemeAll_PrnfromGetvalue(ByRef TXT1 As TextBox, ByRef TXT2 As TextBox, ByRef striTag As String, ByRef striName As String)
        ' Same priority for a pair of textboxes: TXT2's Tag and Text from a multi-select are used
        ' first. Otherwise the trimmed TXT1 text becomes the code after SqlInsert, or strTag keeps
        ' its old value when TXT1 is blank. striName gets TXT1.Text untrimmed.
        If Trim(TXT2.Tag) <> "" Then
            striTag = Trim(TXT2.Tag)
            striName = Trim(TXT2.Text)
        Else
            If TXT1.Text.Trim <> "" Then
                striTag = String.Format("{0}", SqlInsert(TXT1.Text.Trim, False))
            End If
            striName = TXT1.Text
        End If
    End Sub

End Module
