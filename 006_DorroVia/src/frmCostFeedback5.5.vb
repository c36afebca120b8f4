' Validates the discount-setting grids on this form and rewrites their detail tables for the code
' typed in TxtA01. DtillUpdate works through the grids in a fixed order: restricted products or
' categories (mydt2 to TBA164), locations (mydt3 to TBA162), customer identities (mydt4 to
' TBA163), dates (mydt5 to TBA161), then discount methods (mydt6 to TBA165). Each grid is checked
' for duplicate keys. The table rows for the code are then deleted and inserted again, numbered
' from 1. Each failure is raised through Err.Raise, passes through one Catch that may list
' conflicting discount codes, and is raised again to the caller.
Imports EZTSlogic
Imports System.Text
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes go through Exec_SqlMSAC on the passed DB, while the conflict lookups read through
    ''' AdoConn1.GetDataTable. The caller sees either an empty string or a raised error, never any
    ''' other return value.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB) As String

        ' Holds the text of duplicate errors and is also passed to GetDataTable, which reports
        ' read errors through it; a non-blank value after a read is treated as failure.
        Dim sErrTxt As String = ""
        Dim sVal As String = ""
        Dim sb As New StringBuilder
        ' Holds the key of the duplicate group being reported, so that the grid rows carrying that
        ' key can be found again for their names.
        Dim sOK As String = ""
        ' Collects other discount codes that already carry a red/blue mark on the same product or
        ' category; sb_ba below collects unmarked ones. Both are shown only from the Catch block.
        Dim sb_bd As New StringBuilder
        Dim sb_ba As New StringBuilder

        Try

            ' Both grids must contain at least one row before anything is deleted, so an empty
            ' grid leaves every table untouched.
            If mydt6.Rows.Count <= 0 Then
                Err.Description = "[折扣方式]必須輸入資料."
                Err.Raise(1)
            End If

            If mydt2.Rows.Count <= 0 Then
                Err.Description = "[限制商品,類別]必須輸入資料."
                Err.Raise(1)
            End If

            ' Flags set across all mydt2 rows: bc1 means some row has a red/blue mark, bc2 means
            ' some row has none, bc3 means some row has category "A", and bc4 means some row has
            ' another category. bc1 is read again in the mydt6 checks.
            Dim bc1 As Boolean = False
            Dim bc2 As Boolean = False
            Dim bc3 As Boolean = False
            Dim bc4 As Boolean = False
            ' Rows with a blank item code are ignored. If no rows remain, the Else branch only
            ' clears TBA164 for this code.
            Dim rows2 = From r In mydt2 Where r("G1項目代號").ToString().Trim() <> "" Select r
            If rows2.Count > 0 Then

                ' The duplicate key is category code followed by item code. For example, category
                ' "A" with item "123" gives "A123", so the same item listed twice under one
                ' category forms a group of two.
                Dim query = rows2.AsEnumerable.GroupBy(Function(r) r("G1類別代號").ToString().Trim & r("G1項目代號").ToString().Trim).Where(Function(grp) grp.Count > 1)

                If query.Count > 0 Then
                    For Each item In query
                        sOK = item.Key.ToString().Trim()
                        ' Copies the rows that match the duplicate key so that the first one can
                        ' supply the category and item names for the message.
                        Dim rowsa = (From ra In mydt2 Where ra("G1類別代號").ToString().Trim() & ra("G1項目代號").ToString().Trim() = sOK Select ra).CopyToDataTable
                        sErrTxt += "類別:" + rowsa.Rows(0)("G1類別名稱") + "  項目名稱:" + rowsa.Rows(0)("G1項目名稱") + vbCrLf
                    Next
                    sErrTxt = sErrTxt + "重覆"
                    Err.Description = sErrTxt
                    Err.Raise(1)
                Else
                    sb.Clear()
                    ' Old rows are removed before the loop inserts new ones, so A02 restarts at 1
                    ' and rows deleted from the grid do not remain.
                    sb.AppendLine("Delete from TBA164")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                    Exec_SqlMSAC(DB, sb)

                    Dim n2 As Integer = 1
                    For Each rd In rows2
                        sb.Clear()
                        ' A mark must be set on all rows or on none. If the first row has a mark,
                        ' bc1 is set; a second row without one sets bc2, and the error is raised
                        ' at that row.
                        If Trim(rd("G1紅藍標").ToString()) <> "" Then
                            bc1 = True
                        Else
                            bc2 = True
                        End If
                        If bc1 And bc2 Then
                            Err.Description = "設置紅藍標活動。" + vbCrLf2 + "【限制商品/類別】每個都必須設置，紅標藍標。"
                            Err.Raise(1)
                        End If
                        ' With marks in use, category "A" rows cannot be mixed with rows of any
                        ' other category. The error is raised at the first row that completes the
                        ' mix.
                        If Trim(rd("G1類別代號").ToString()) = "A" Then
                            bc3 = True
                        Else
                            bc4 = True
                        End If
                        If bc1 And bc3 And bc4 Then
                            Err.Description = "設置紅藍標活動。" + vbCrLf2 + "【限制商品/類別】商品或分類請選擇一種，無法混搭設置。"
                            Err.Raise(1)
                        End If
                        ' Writes one restriction row. C03 and C06 are fixed to "0" and C04 to an
                        ' empty string; only the codes and the mark come from the grid.
                        sb.AppendLine("insert into TBA164(A01,A02,C01,C02,C03,C04,C05,C06) values(")
                        sb.AppendLine(String.Format("{0}", SqlInsert(TxtA01.Text.Trim)))                'A01     VARCHAR(10)     歸類代號
                        sb.AppendLine(String.Format(",{0}", SqlInsert(n2, True)))                       'A02     DECIMAL(10, 0)  項次
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G1類別代號").ToString.Trim)))  'C01     VARCHAR(10)     【C】限制類別(類別代號)
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G1項目代號").ToString.Trim)))  'C02     VARCHAR(20)     【C】限制項目
                        sb.AppendLine(String.Format(",{0}", SqlInsert("0", True)))                       'C03     VARCHAR(100)    【C】預留一
                        sb.AppendLine(String.Format(",{0}", SqlInsert("")))                              'C04     VARCHAR(20)     【C】預留二
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G1紅藍標").ToString())))        'C05     VARCHAR(20)     【C】紅藍標
                        sb.AppendLine(String.Format(",{0}", SqlInsert("0", True)))                       'C06     BIT             【C】停用
                        sb.AppendLine(")")
                        Exec_SqlMSAC(DB, sb)

                        Dim ds2 As New DataTable
                        Dim sn As String = ""
                        Dim sSQL As String
                        ' Finds other discounts (a.A01 differs from this code) in TBA160 with the
                        ' same C14 value as my商品_分類 that restrict this same category and item and
                        ' carry a red/blue mark. Only rows with C11 blank count.
                        sSQL = "select b.A01,b.C01 from TBA164 a inner join TBA160 b on a.A01=b.A01 "
                        sSQL += " where a.C05<>'' and C11=''"
                        sSQL += String.Format(" and b.C14={0}", SqlInsert(my商品_分類))
                        sSQL += String.Format(" and a.C01={0}", SqlInsert(rd("G1類別代號").ToString.Trim))
                        sSQL += String.Format(" and a.C02={0}", SqlInsert(rd("G1項目代號").ToString.Trim))
                        sSQL += String.Format(" and a.A01<>{0}", SqlInsert(TxtA01.Text.Trim))
                        ' GetDataTable reports failure through sErrTxt rather than by throwing, so
                        ' the check that follows is what stops the save.
                        ds2 = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                        If sErrTxt.Trim <> "" Then
                            Err.Description = sErrTxt
                            Err.Raise(1)
                        End If
                        '顯示內容=========================
                        For iK = 0 To ds2.Rows.Count - 1
                            ' Each conflicting discount becomes one line naming its code and name,
                            ' for the list shown from the Catch block.
                            sn = "折扣代碼:" & ds2.Rows(iK)("A01") & "，折扣名稱:" & Trim(ds2.Rows(iK)("C01"))
                            sn += "，設定內有相同的紅藍配相同商品或分類，請設定失效或者刪除。"
                            sb_bd.AppendLine(sn)
                        Next
                        ' ds2 is reused by the later queries, so it is cleared and reset to drop
                        ' both its rows and its columns.
                        ds2.Clear()
                        ds2.Reset()

                        ' For a category "A" row, the item code is looked up in TBA011, and its
                        ' C04 value is checked against other discounts that restrict by category
                        ' "B".
                        If Trim(rd("G1類別代號").ToString()) = "A" Then
                            Dim dsxa As New DataTable
                            sSQL = String.Format("select A01,C01,C04 from TBA011 where A01={0}", SqlInsert(rd("G1項目代號").ToString()))
                            dsxa = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                            If dsxa.Rows.Count >= 1 Then
                                sSQL = "select b.A01,b.C01 from TBA164 a inner join TBA160 b on a.A01=b.A01 "
                                sSQL += " where a.C05<>'' and C11=''"
                                sSQL += String.Format(" and b.C14={0}", SqlInsert(my商品_分類))
                                sSQL += String.Format(" and a.C01={0}", SqlInsert("B"))
                                ' Uses the C04 value from the first TBA011 row only; if the lookup
                                ' returns no row, this extra check is skipped.
                                sSQL += String.Format(" and a.C02={0}", SqlInsert(dsxa.Rows(0)("C04")))
                                sSQL += String.Format(" and a.A01<>{0}", SqlInsert(TxtA01.Text.Trim))
                                ds2 = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                                If sErrTxt.Trim <> "" Then
                                    Err.Description = sErrTxt
                                    Err.Raise(1)
                                End If
                                '顯示內容=========================
                                For iK = 0 To ds2.Rows.Count - 1
                                    sn = "折扣代碼:" & ds2.Rows(iK)("A01") & "，折扣名稱:" & Trim(ds2.Rows(iK)("C01"))
                                    ' The message names the item (TBA011.C01) whose C04 value
                                    ' matched the other discount's category "B" restriction.
                                    sn += "，設定內的商品分類與，此次設定的商品:" + Trim(dsxa.Rows(0)("C01")) + "，商品分類相同，請設定失效或者刪除。"
                                    sb_bd.AppendLine(sn)
                                Next
                                ds2.Clear()
                                ds2.Reset()
                            End If
                        End If

                        '-----------------商-----
                        sSQL = "select b.A01,b.C01 from TBA164 a inner join TBA160 b on a.A01=b.A01 "
                        ' The same conflict search as above, but for other discounts whose
                        ' restriction has no red/blue mark (C05 blank). Matches go to sb_ba.
                        sSQL += " where a.C05='' and C11=''"
                        sSQL += String.Format(" and b.C14={0}", SqlInsert(my商品_分類))
                        sSQL += String.Format(" and a.C01={0}", SqlInsert(rd("G1類別代號").ToString.Trim))
                        sSQL += String.Format(" and a.C02={0}", SqlInsert(rd("G1項目代號").ToString.Trim))
                        sSQL += String.Format(" and a.A01<>{0}", SqlInsert(TxtA01.Text.Trim))
                        ds2 = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                        If sErrTxt.Trim <> "" Then
                            Err.Description = sErrTxt
                            Err.Raise(1)
                        End If
                        '顯示內容=========================
                        For iK = 0 To ds2.Rows.Count - 1
                            sn = "折扣代碼:" & ds2.Rows(iK)("A01") & "，折扣名稱:" & Trim(ds2.Rows(iK)("C01"))
                            sn += "，設定內有相同商品或分類，請設定失效或者刪除。"
                            sb_ba.AppendLine(sn)
                        Next
                        ds2.Clear()
                        ds2.Reset()

                        ' Repeats the TBA011 C04 lookup for unmarked discounts, so a category "A"
                        ' row also conflicts with an unmarked "B" restriction on its C04 value.
                        If Trim(rd("G1類別代號").ToString()) = "A" Then
                            Dim dsxa As New DataTable
                            sSQL = String.Format("select A01,C01,C04 from TBA011 where A01={0}", SqlInsert(rd("G1項目代號").ToString()))
                            dsxa = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                            If dsxa.Rows.Count >= 1 Then
                                sSQL = "select b.A01,b.C01 from TBA164 a inner join TBA160 b on a.A01=b.A01 "
                                sSQL += " where a.C05='' and C11=''"
                                sSQL += String.Format(" and b.C14={0}", SqlInsert(my商品_分類))
                                sSQL += String.Format(" and a.C01={0}", SqlInsert("B"))
                                sSQL += String.Format(" and a.C02={0}", SqlInsert(dsxa.Rows(0)("C04")))
                                sSQL += String.Format(" and a.A01<>{0}", SqlInsert(TxtA01.Text.Trim))
                                ds2 = AdoConn1.GetDataTable(AdoConn1, sSQL, sErrTxt)
                                If sErrTxt.Trim <> "" Then
                                    Err.Description = sErrTxt
                                    Err.Raise(1)
                                End If
                                '顯示內容=========================
                                For iK = 0 To ds2.Rows.Count - 1
                                    sn = "折扣代碼:" & ds2.Rows(iK)("A01") & "，折扣名稱:" & Trim(ds2.Rows(iK)("C01"))
                                    sn += "，設定內的商品分類與，此次設定的商品:" + Trim(dsxa.Rows(0)("C01")) + "，商品分類相同，請設定失效或者刪除。"
                                    sb_ba.AppendLine(sn)
                                Next
                                ds2.Clear()
                                ds2.Reset()
                            End If
                        End If
                        ' Counts only rows that reached the insert, because every failure above
                        ' leaves the method.
                        n2 = n2 + 1

                    Next

                    ' Conflicts are only collected during the loop and checked after it, so every
                    ' row is searched first. Red/blue conflicts take priority over plain ones in
                    ' both the message and the list shown.
                    If sb_bd.Length > 0 Then
                        Err.Description = "紅藍配中商品或分類，已存在別的折扣設定中" + vbCrLf2 + "，請設定失效或者刪除。" + vbCrLf2 + "紅藍配中商品或分類，不可出現在不同的紅藍配活動中。"
                        Err.Raise(1)
                    ElseIf sb_ba.Length > 0 Then
                        Err.Description = "商品或分類，已存在別的折扣設定中" + vbCrLf2 + "，請設定失效或者刪除。" + vbCrLf2 + "商品或分類，不可出現在不同的活動中。"
                        Err.Raise(1)
                    End If

                End If
            Else
                ' With no item codes entered, the restrictions for this code are simply cleared.
                sb.Clear()
                sb.AppendLine("Delete from TBA164")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                Exec_SqlMSAC(DB, sb)

            End If

            ' Locations follow the same pattern: drop blank keys, reject duplicates, then delete
            ' and insert again with A02 numbered from 1.
            Dim rows3 = From r In mydt3 Where r("G3據點代號").ToString().Trim() <> "" Select r
            If rows3.Count > 0 Then

                ' Groups on the location code as stored in the row; the row filter above trims it,
                ' but this grouping does not.
                Dim query = rows3.AsEnumerable.GroupBy(Function(r) r("G3據點代號")).Where(Function(grp) grp.Count > 1)

                If query.Count > 0 Then
                    For Each item In query
                        sOK = item.Key.ToString().Trim()
                        ' Takes the name from the first row whose trimmed code matches, so the
                        ' message shows one name for each duplicated location.
                        sVal = (From ra In mydt3 Where ra("G3據點代號").ToString().Trim() = sOK Select ra("G3據點名稱")).FirstOrDefault
                        sErrTxt = sErrTxt & "據點:" & sVal & vbCrLf
                    Next
                    sErrTxt = sErrTxt & "重覆"
                    Err.Description = sErrTxt
                    Err.Raise(1)
                Else

                    sb.Clear()
                    sb.AppendLine("Delete from TBA162")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                    Exec_SqlMSAC(DB, sb)

                    Dim n2 As Integer = 1
                    For Each rd In rows3

                        sb.Clear()
                        sb.AppendLine("insert into TBA162(A01,A02,C01) values(")
                        ' Each line of this insert ends in its own comma or closing bracket,
                        ' unlike the TBA164 insert, which puts the comma in front of each value.
                        sb.AppendLine(String.Format("{0},", SqlInsert(TxtA01.Text.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(n2, True)))
                        sb.AppendLine(String.Format("{0})", SqlInsert(rd("G3據點代號").ToString.Trim)))
                        Exec_SqlMSAC(DB, sb)

                        n2 = n2 + 1

                    Next
                End If
            Else
                ' No location codes entered means every location row for this code is removed.
                sb.Clear()
                sb.AppendLine("Delete from TBA162")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                Exec_SqlMSAC(DB, sb)

            End If

            ' Customer identities use the same duplicate, delete and insert sequence, keyed on
            ' G4顧客身份代號 and written to TBA163.
            Dim rows4 = From r In mydt4 Where r("G4顧客身份代號").ToString().Trim() <> "" Select r
            If rows4.Count > 0 Then

                Dim query = rows4.AsEnumerable.GroupBy(Function(r) r("G4顧客身份代號")).Where(Function(grp) grp.Count > 1)

                If query.Count > 0 Then
                    For Each item In query
                        sOK = item.Key.ToString().Trim()
                        ' Looks up the identity name for the message from the first row whose
                        ' trimmed code matches the duplicate key.
                        sVal = (From ra In mydt4 Where ra("G4顧客身份代號").ToString().Trim() = sOK Select ra("G4顧客身份名稱")).FirstOrDefault
                        sErrTxt = sErrTxt & "顧客身份:" & sVal & vbCrLf
                    Next
                    sErrTxt = sErrTxt & "重覆"
                    Err.Description = sErrTxt
                    Err.Raise(1)
                Else

                    sb.Clear()
                    sb.AppendLine("Delete from TBA163")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                    Exec_SqlMSAC(DB, sb)

                    Dim n2 As Integer = 1
                    For Each rd In rows4

                        sb.Clear()
                        sb.AppendLine("insert into TBA163(A01,A02,C01) values(")
                        sb.AppendLine(String.Format("{0},", SqlInsert(TxtA01.Text.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(n2, True)))
                        sb.AppendLine(String.Format("{0})", SqlInsert(rd("G4顧客身份代號").ToString.Trim)))
                        Exec_SqlMSAC(DB, sb)

                        n2 = n2 + 1
                    Next
                End If
            Else
                ' No identity codes entered clears TBA163 for this code.
                sb.Clear()
                sb.AppendLine("Delete from TBA163")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                Exec_SqlMSAC(DB, sb)

            End If

            ' Specified dates follow the same sequence, written to TBA161. The date text is stored
            ' as trimmed text in C01.
            Dim rows5 = From r In mydt5 Where r("G5指定日期").ToString().Trim() <> "" Select r
            If rows5.Count > 0 Then

                Dim query = mydt5.AsEnumerable.GroupBy(Function(r) r("G5指定日期")).Where(Function(grp) grp.Count > 1)

                If query.Count > 0 Then
                    For Each item In query
                        ' The group key itself, the date value, is placed straight into the
                        ' message, since there is no separate name column.
                        sErrTxt += "指定日期:" + item.Key + vbCrLf
                    Next
                    sErrTxt = sErrTxt & "重覆"
                    Err.Description = sErrTxt
                    Err.Raise(1)
                Else

                    sb.Clear()
                    sb.AppendLine("Delete from TBA161")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                    Exec_SqlMSAC(DB, sb)

                    Dim n3 As Integer = 1
                    For Each rd In rows5
                        sb.Clear()
                        sb.AppendLine("insert into TBA161(A01,A02,C01) values(")
                        sb.AppendLine(String.Format("{0},", SqlInsert(TxtA01.Text.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(n3, True)))
                        sb.AppendLine(String.Format("{0})", SqlInsert(rd("G5指定日期").ToString.Trim)))
                        Exec_SqlMSAC(DB, sb)

                        n3 = n3 + 1
                    Next
                End If
            Else
                sb.Clear()
                sb.AppendLine("Delete from TBA161")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                Exec_SqlMSAC(DB, sb)

            End If

            ' A second pass over the discount methods normalises and checks each row before any
            ' TBA165 row is written. A failure here leaves TBA165 untouched, although the tables
            ' above have already been rewritten.
            For i As Integer = 0 To mydt6.Rows.Count - 1
                If Trim(mydt6.Rows(i)("G2數量")) <> "" Then
                    ' G2數量 is rewritten through CDBL_X here, so the later duplicate grouping and
                    ' the insert both use the rewritten text.
                    mydt6.Rows(i)("G2數量") = CDBL_X(mydt6.Rows(i)("G2數量"))
                End If
                ' When PuC791 is "C", the lowest-price-as-gift option is forced off with a gift
                ' count of zero, before the checks below read it.
                If PuC791 = "C" Then
                    mydt6.Rows(i)("G2最低贈品") = "N"
                    mydt6.Rows(i)("G2數量4") = "0"
                End If
                ' Unit-price (A) and total-price (C) discounts need a discount type. Any other
                ' basis counts as no discount and has its type cleared.
                Select Case Trim(mydt6.Rows(i)("G2折扣依據"))
                    Case "A"  '單價()
                        If Trim(mydt6.Rows(i)("G2折扣類型")) = "" Then
                            Err.Description = "折扣依據:單價" + vbCrLf2 + "折扣類型不可為:無" + vbCrLf2 + "請選擇(特價)或(折價)或(折數)"
                            Err.Raise(1)
                        End If

                    Case "C"  '總價()
                        If Trim(mydt6.Rows(i)("G2折扣類型")) = "" Then
                            Err.Description = "折扣依據:總價" + vbCrLf2 + "折扣類型不可為:無" + vbCrLf2 + "請選擇(特價)或(折價)或(折數)"
                            Err.Raise(1)
                        End If
                        ' When PuC957 is "A", a total-price discount may not use the special-price
                        ' type "A". Discount and rate types still pass.
                        Select Case PuC957
                            Case "A" '封鎖特價
                                Select Case Trim(mydt6.Rows(i)("G2折扣類型"))
                                    Case "A"  '總價(特價)
                                        Err.Description = "折扣依據:總價" + vbCrLf2 + "折扣類型不可為(特價):" + vbCrLf2 + "請選擇(折價)或(折數)"
                                        Err.Raise(1)
                                End Select
                        End Select

                    Case Else  '不折扣
                        mydt6.Rows(i)("G2折扣類型") = ""
                        ' A no-discount row must give something away: at least one gift code, or a
                        ' lowest-price option other than "N".
                        If Trim(mydt6.Rows(i)("G2贈品一代號")) = "" And Trim(mydt6.Rows(i)("G2贈品二代號")) = "" And Trim(mydt6.Rows(i)("G2贈品三代號")) = "" Then
                            If Trim(mydt6.Rows(i)("G2最低贈品").ToString()) = "N" Then
                                Err.Description = "折扣依據:不折扣" + vbCrLf2 + " 請至少輸入一樣贈品。" + vbCrLf2 + "或者設定最低價為贈品"
                                Err.Raise(1)

                            End If
                        End If
                End Select

                ' Named gifts and the lowest-price gift are mutually exclusive. The gift columns
                ' are blanked in the grid before the error, so the row the user sees keeps only
                ' the lowest-price option.
                If Not (Trim(mydt6.Rows(i)("G2贈品一代號")) = "" And Trim(mydt6.Rows(i)("G2贈品二代號")) = "" And Trim(mydt6.Rows(i)("G2贈品三代號")) = "") Then
                    If Trim(mydt6.Rows(i)("G2最低贈品").ToString()) = "Y" Then
                        mydt6.Rows(i)("G2贈品一代號") = ""
                        mydt6.Rows(i)("G2贈品二代號") = ""
                        mydt6.Rows(i)("G2贈品三代號") = ""
                        mydt6.Rows(i)("G2贈品一") = ""
                        mydt6.Rows(i)("G2贈品二") = ""
                        mydt6.Rows(i)("G2贈品三") = ""
                        Err.Description = "設定最低價為贈品。" + vbCrLf2 + "不可與一般贈品共同使用。" + vbCrLf2 + "請選擇一種贈品方式使用。"
                        Err.Raise(1)
                    End If
                End If

                If Trim(mydt6.Rows(i)("G2最低贈品").ToString()) = "Y" Then
                    ' bc1 comes from the mydt2 loop. If no mydt2 row had an item code, it stays
                    ' False and this check never fires.
                    If bc1 = True Then
                        Err.Description = "設定紅藍標。" + vbCrLf2 + "不可使用最低價為贈品。"
                        Err.Raise(1)
                    End If
                    ' The lowest-price gift needs a count of at least 1 in G2數量4; for example, 0
                    ' or blank fails.
                    If CDBL_X(mydt6.Rows(i)("G2數量4").ToString) < 1 Then
                        Err.Description = "最低價為贈品設定【Y】" + vbCrLf2 + "贈品數必須大於0"
                        Err.Raise(1)
                    End If
                End If
            Next


            ' Rows with a blank quantity are not saved. Duplicate quantities are rejected, with
            ' my_s數量_金額 used as the label for the value.
            Dim rows6 = From r In mydt6 Where r("G2數量").ToString().Trim() <> "" Select r
            If rows6.Count > 0 Then

                Dim query = rows6.AsEnumerable.GroupBy(Function(r) r("G2數量").ToString().Trim).Where(Function(grp) grp.Count > 1)

                If query.Count > 0 Then
                    For Each item In query
                        sErrTxt = sErrTxt & "銷售" & my_s數量_金額 & ":" & item.Key & vbCrLf
                    Next
                    sErrTxt = sErrTxt & "重覆"
                    Err.Description = sErrTxt
                    Err.Raise(1)
                Else

                    sb.Clear()
                    sb.AppendLine("Delete from TBA165")
                    sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                    Exec_SqlMSAC(DB, sb)

                    Dim n6 As Integer = 1
                    For Each rd In rows6
                        If CDBL_X(rd("G2數量").ToString().Trim() <= 0) Then
                            Err.Description = "[折扣方式]數量必須大於 0"
                            Err.Raise(1)
                        End If
                        ' Keeps each gift code paired with a positive count. A count of 0 clears
                        ' the code, and a blank code resets the count to "0", so a code with count
                        ' 0 or a count of 2 with no code is stored as an empty pair.
                        If CDBL_X(rd("G2數量1")) <= 0 Then
                            rd("G2數量1") = "0"
                            rd("G2贈品一代號") = ""
                        End If
                        If rd("G2贈品一代號") = "" Then
                            rd("G2數量1") = "0"
                        End If
                        If CDBL_X(rd("G2數量2")) <= 0 Then
                            rd("G2數量2") = "0"
                            rd("G2贈品二代號") = ""
                        End If
                        If rd("G2贈品二代號") = "" Then
                            rd("G2數量2") = "0"
                        End If
                        If CDBL_X(rd("G2數量3")) <= 0 Then
                            rd("G2數量3") = "0"
                            rd("G2贈品三代號") = ""
                        End If
                        If rd("G2贈品三代號") = "" Then
                            rd("G2數量3") = "0"
                        End If


                        ' The lowest-price count is stored only when that option is "Y"; otherwise
                        ' it is zeroed.
                        If Trim(rd("G2最低贈品").ToString) <> "Y" Then
                            rd("G2數量4") = "0"
                        End If

                        ' In a red/blue discount, each count must be at least 0 and the two must
                        ' add up to G2數量. For example, quantity 3 with red 2 and blue 1 passes,
                        ' red 2 and blue 2 fails, and red 0 and blue 0 fails on the sum.
                        If bc1 Then
                            If CDBL_X(rd("G2紅標數").ToString) < 0 Or CDBL_X(rd("G2藍標數").ToString) < 0 Then
                                Err.Description = "設定為紅藍標活動!!" + vbCrLf2 + "紅標數,藍標數不可小於 0 "
                                Err.Raise(1)
                            End If
                            If (CDBL_X(rd("G2紅標數").ToString) + CDBL_X(rd("G2藍標數").ToString)) >= 1 Then
                                If CDBL_X(rd("G2紅標數").ToString) + CDBL_X(rd("G2藍標數").ToString) <> CDBL_X(rd("G2數量").ToString) Then
                                    Err.Description = "設定為紅藍標活動!!" + vbCrLf2 + "紅標數與藍標數相加，必須等於" + my_s數量_金額 + "。"
                                    Err.Raise(1)

                                End If
                            Else
                                Err.Description = "設定為紅藍標活動!!" + vbCrLf2 + "紅標數+藍標數必須大於0"
                                Err.Raise(1)
                            End If
                        Else
                            ' Without red/blue marks, both counts are stored as "0" whatever was
                            ' typed.
                            rd("G2紅標數") = "0"
                            rd("G2藍標數") = "0"
                        End If
                        sb.Clear()
                        ' Column order: C01 quantity, C02 discount type, C03 discount basis, C04
                        ' amount or rate, C05 to C10 the three gift code and count pairs, C11 to
                        ' C16 fixed placeholders, C17 lowest-price flag, C18 its count, C19 red
                        ' count, C20 blue count.
                        sb.AppendLine("insert into TBA165(A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20) values(")
                        sb.AppendLine(String.Format("{0},", SqlInsert(TxtA01.Text.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(n6, True)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2數量").ToString.Trim, True)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2折扣類型").ToString.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2折扣依據").ToString.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2金額折數").ToString.Trim, True)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2贈品一代號").ToString.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2數量1").ToString.Trim, True)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2贈品二代號").ToString.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2數量2").ToString.Trim, True)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2贈品三代號").ToString.Trim)))
                        sb.AppendLine(String.Format("{0},", SqlInsert(rd("G2數量3").ToString.Trim, True)))
                        ' C11 to C16 are always written as fixed empty-text and zero values;
                        ' nothing in the grid feeds them.
                        sb.AppendLine("'',")
                        sb.AppendLine("0,")
                        sb.AppendLine("'',")
                        sb.AppendLine("0,")
                        sb.AppendLine("'',")
                        sb.AppendLine("'',")
                        sb.AppendLine(String.Format("{0}", SqlInsert(rd("G2最低贈品").ToString.Trim)))
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G2數量4").ToString.Trim, True)))
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G2紅標數").ToString.Trim, True)))
                        sb.AppendLine(String.Format(",{0}", SqlInsert(rd("G2藍標數").ToString.Trim, True)))
                        sb.AppendLine(")")

                        Exec_SqlMSAC(DB, sb)

                        n6 = n6 + 1
                    Next
                End If
            Else
                ' No quantities entered removes every discount-method row for this code.
                sb.Clear()
                sb.AppendLine("Delete from TBA165")
                sb.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text.Trim)))
                Exec_SqlMSAC(DB, sb)

            End If


        Catch ex As Exception

            ' Shows the collected conflict lists before the error is raised again. Any failure
            ' while showing them is swallowed, so the save error still reaches the caller.
            Try
                If sb_bd.Length > 0 Then
                    ' Only one list is shown, red/blue conflicts first. It holds whatever was
                    ' collected before the failure, so an error part way through the mydt2 loop
                    ' can show a partial list.
                    If fun_sbTxtopen(fw("以下資料必須刪除!!"), sb_bd) Then
                    End If
                ElseIf sb_ba.Length > 0 Then
                    fun_sbTxtopen(fw("以下資料必須刪除!!"), sb_ba)
                End If
            Catch ex1 As Exception

            End Try

            ' Raises again with the description already set by the failed check, so the caller
            ' gets the original message.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
        ' Reached only when every grid passed its checks and every table for this code was
        ' rewritten.
        Return ""

    End Function


End Class
