' Checks each data row of a daily-sales Excel workbook and turns the valid rows into order
' headers, product lines and service lines in the form's tables dtO, dtP and dtS. checkExl opens
' the file in a hidden Excel instance and decides which column letter holds each field. It then
' reads rows from row 3 until the first blank cell in column sA. Each row's date, customer,
' attendant, discount, freight, payment, product and service are checked, and most of them are
' looked up in database tables through AdoConn1. Rows that share customer, mobile and date (and
' remark too, unless ComboCImport's value is "B") are grouped under one 編號, so a later row adds
' lines to an earlier header. Each row's result is written back to column Q and counted in
' INTRIGHT or INTERR, and END1 records whether more rows follow after a gap.
Partial Public Class frmDailySaleInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dtO needs a primary key on 編號, because the existing-order branch calls dtO.Rows.Find, which
    ''' throws on a table without a primary key.
    ''' </summary>
    Private Sub checkExl(ByVal filename As String)
        ' Data starts at row 3. Row 2 is the header row: A2 is checked against 銷售日期 and Q2 gets
        ' the result heading.
        Y = 3
        Dim B1 As String = ""
        Dim B2 As String = ""
        Dim Str0 As String = ""
        Try
            ' If opening the workbook or reading its used range fails, the Catch reports the
            ' error, sets END1 and returns before any table is touched.
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, filename, False, "")
            X1.Visible = False

            X1.Worksheets(1).Activate()
            X1.Cells.Select()
            ' Str0 is the column three past the last used column. For example, 16 used columns
            ' pass 19 to GetExcelCol. It is then handed to setCol or setdefCol.
            Str0 = GetExcelCol((X1.Worksheets(1).UsedRange.Columns.Count + 3))
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            END1 = True
            Exit Sub
        End Try
        Dim sMaxColMsgErr As String = ""
        ' When CheckBox4 is ticked, the column letters come from setCol, which reports failure
        ' through sMaxColMsgErr. That error is raised outside any Try, so it leaves checkExl and
        ' goes to the caller.
        If CheckBox4.Checked = True Then
            'EXCEL欄位設定如輸入檔案中的設定檔
            If setCol(sMaxColMsgErr, Str0, Y) = False Then
                Err.Description = sMaxColMsgErr
                Err.Raise(1)
            End If
        Else
            '以建立資料的第一行為開始欄位，以後類推
            setdefCol(Str0)
            ' Whatever setdefCol sets, the default layout then fixes sA through sP to columns A
            ' through P in order.
            sA = "A"
            sB = "B"
            sC = "C"
            sD = "D"
            sE = "E"
            sF = "F"
            sG = "G"
            sH = "H"
            sI = "I"
            sJ = "J"
            sK = "K"
            sL = "L"
            sM = "M"
            sN = "N"
            sO = "O"
            sP = "P"
            MaxColMsgErr = "Q"
        End If
        With X1.Worksheets(1)
            ' Only the default layout checks the template header: the first four characters of A2
            ' must equal fw("銷售日期").
            If CheckBox4.Checked = False Then
                '判斷檔案內容是否對的
                If Strings.Left(.Range("A2").Value & "", 4) <> fw("銷售日期") Then
                    MsgBox_fw("EXCEL錯誤,請使用EZTOOL提供的EXCEL檔案格式匯入!", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            End If
            ' If the first data cell is blank there is nothing to import. The method returns here
            ' and END1 is left as it was.
            If Fun_App10.Trim(.Range(sA & Y).Value & "") = "" Then
                MsgBox_fw("EXCEL錯誤,EXCEL內並無資料", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            ' A1 holds the current row's column-sA value. The loop ends at the first blank cell,
            ' so a gap stops the import even when rows follow it; END1 is set from the rows after
            ' that gap.
            Dim A1 As String = 0
            A1 = Fun_App10.Trim(.Range(sA & Y).Value & "")
            ' HasIsnumb is the running number for new orders. It starts as "0" and becomes 1 on
            ' the first row. HasIN1 holds the 編號 of an existing matching order, or "" when none
            ' matches.
            Dim HasIsnumb As String = "0"
            Dim HasIN1 As String = ""

            Do Until A1 = ""
                ' B1 collects every validation message for the current row, so all of its problems
                ' are reported together instead of stopping at the first.
                B1 = ""
                Dim cust_no As String = ""
                Dim strSqlP As String = ""
                Dim CS2 As String = ""
                Dim CS8 As String = ""
                Dim CS40 As String = ""
                Dim CSpay As String = ""
                Dim gb As String = ""
                Dim gv As String = ""
                CS2 = Fun_App10.Trim(.Range(sB & Y).Value & "")
                CS8 = Fun_App10.Trim(.Range(sC & Y).Value & "")
                gb = Fun_App10.Trim(.Range(sD & Y).Value & "")
                gv = Fun_App10.Trim(.Range(sE & Y).Value & "")
                ' With CheckBox1 ticked, the sheet's mobile, postcode and address are cleared. A
                ' non-blank customer cell is then always resolved through the customer-code lookup
                ' below.
                If CheckBox1.Checked = True Then
                    '各自店面(不強制顧客資料集中管理)
                    CS8 = ""
                    gb = ""
                    gv = ""
                End If
                Try

                    '判斷資料是否正確
                    Dim strDay1 As String = ""
                    ' FormatDay normalises the date to yyyy/MM/dd. The result must be exactly ten
                    ' characters with "/" at indexes 4 and 7, and fun_chack_10year may add its own
                    ' message.
                    strDay1 = Fun_App10.Trim(.Range(sA & Y).Value & "")
                    If strDay1.Trim <> "" Then
                        strDay1 = FormatDay(strDay1, "yyyy/MM/dd")
                    End If
                    If strDay1.Length <> 10 Then
                        B1 = B1 & "請輸入正確日期格式!!　"
                    Else
                        If strDay1.Substring(4, 1) <> "/" Or strDay1.Substring(7, 1) <> "/" Then
                            B1 = B1 & "請輸入正確日期格式!!　"
                        End If
                    End If
                    B1 = B1 & fun_chack_10year(strDay1)

                    ' There are three customer cases. A blank customer clears the contact fields.
                    ' A customer with no contact fields is treated as a TBA037 code (A01), and its
                    ' details are read from the database. Otherwise a mobile number is required,
                    ' and the record is matched by name C02 and mobile C08.
                    If CS2 = "" Then
                        CS8 = ""
                        gb = ""
                        gv = ""
                    ElseIf CS8 = "" And gb = "" And gv = "" Then
                        'EXCEL沒有欄位資料，要取資料庫的
                        cust_no = Fun_GetData(AdoConn1, "select top 1 A01 from TBA037 where A01 =" & SqlInsert(Fun_App10.Trim(.Range(sB & Y).Value & ""), False) & "", False)
                        If cust_no = "" Then
                            B1 = B1 & "系統內並無建立該顧客代碼:" & Fun_App10.Trim(.Range(sB & Y).Value & "") & " 如果C欄~E欄皆為空白，此欄必須輸入顧客編號。"
                        Else
                            Dim DT0 As New DataTable
                            Dim str_sql As String = ""
                            str_sql = "select top 1 a.C02,a.C07,a.C08,a.C09,a.C31,a.C15 from  TBA037 a  where A01 =" & SqlInsert(cust_no, False) & ""
                            If Fun_GetData(AdoConn1, str_sql, DT0, False) Then
                                If Not DT0 Is Nothing Then
                                    If DT0.Rows.Count > 0 Then
                                        CS2 = DT0.Rows(0).Item(0).ToString
                                        ' The mobile comes from C08, falling back to C09 when C08
                                        ' is empty. The postcode comes from C31 and the address
                                        ' from C15.
                                        CS8 = IIf(DT0.Rows(0).Item(2).ToString = "", DT0.Rows(0).Item(3).ToString, DT0.Rows(0).Item(2).ToString)
                                        gb = DT0.Rows(0).Item(4).ToString
                                        gv = DT0.Rows(0).Item(5).ToString
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If CS8 = "" Then
                            B1 = B1 & "請輸入行動電話!!　"
                        Else
                            Dim DT0 As New DataTable
                            Dim str_sql As String = ""

                            ' If no TBA037 row matches the name and mobile, the sheet values are
                            ' kept and cust_no stays empty. The row is not rejected for this.
                            str_sql = "select top 1 a.C02,a.C07,a.C08,a.C09,a.C31,a.C15,a.A01 from  TBA037 a  where C02 =" & SqlInsert(CS2, False) & " and C08=" & SqlInsert(CS8, False)
                            If Fun_GetData(AdoConn1, str_sql, DT0, False) Then
                                If Not DT0 Is Nothing Then
                                    If DT0.Rows.Count > 0 Then
                                        cust_no = DT0.Rows(0).Item(6).ToString
                                        CS2 = DT0.Rows(0).Item(0).ToString
                                        CS8 = IIf(DT0.Rows(0).Item(2).ToString = "", DT0.Rows(0).Item(3).ToString, DT0.Rows(0).Item(2).ToString)
                                        gb = DT0.Rows(0).Item(4).ToString
                                        gv = DT0.Rows(0).Item(5).ToString
                                    End If
                                End If
                            End If
                        End If
                    End If

                    '判斷資料是否正確
                    If Fun_App10.Trim(.Range(sF & Y).Value & "") = "" Then
                        B1 = B1 & "請輸入服務員!!　"
                    Else
                        ' The attendant cell may hold TBA007's C02, A01 or C03. CS40 keeps the
                        ' matching A01.
                        CS40 = Fun_GetData(AdoConn1, "select top 1 A01 from TBA007 where C02 =" & SqlInsert(Fun_App10.Trim(.Range(sF & Y).Value & ""), False) & " or A01 =" & SqlInsert(Fun_App10.Trim(.Range(sF & Y).Value & ""), False) & " or C03 =" & SqlInsert(Fun_App10.Trim(.Range(sF & Y).Value & ""), False) & "", False)
                        If CS40 = "" Then
                            B1 = B1 & "系統內並無建立該服務員: " & Fun_App10.Trim(.Range(sF & Y).Value & "") & "!!　"
                        End If
                    End If

                    ''判斷資料是否正確

                    If Fun_App10.Trim(.Range(sH & Y).Value & "") <> "" Then
                        ' The discount may be blank, zero or negative. A positive number or a
                        ' non-numeric value adds a message.
                        If IsNumeric(.Range(sH & Y).Value) = True Then
                            If CDbl(.Range(sH & Y).Value) > 0 Then B1 = B1 & "折扣 請輸入負數　"
                        Else
                            B1 = B1 & "折扣 請輸入數值　"
                        End If
                    End If

                    ''判斷資料是否正確
                    If Fun_App10.Trim(.Range(sG & Y).Value & "") <> "" Then
                        ' The freight may be blank, zero or positive. A negative number or a
                        ' non-numeric value adds a message.
                        If IsNumeric(.Range(sG & Y).Value) = True Then
                            If CDbl(.Range(sG & Y).Value) < 0 Then B1 = B1 & "運費必須大於 0　"
                        Else
                            B1 = B1 & "運費 請輸入數值　"
                        End If
                    End If

                    ''判斷資料是否正確
                    If Fun_App10.Trim(.Range(sP & Y).Value & "") = "" Then
                        B1 = B1 & "請輸入收款方式!!"
                    Else
                        ' The payment cell is matched against TBB009AC by C01 or A01, and CSpay
                        ' keeps A01. Codes 00004 and 00000 are refused for import, each with its
                        ' own message.
                        CSpay = Fun_GetData(AdoConn1, "select top 1 A01 from TBB009AC where C01 =" & SqlInsert(.Range(sP & Y).Value, False) & " or A01 =" & SqlInsert(.Range(sP & Y).Value, False) & "", False)
                        If CSpay = "" Then
                            B1 = B1 & "系統內並無建立該收款方式: " & .Range(sP & Y).Value & "，" & strNewLine & "請至軟體主畫面【摘要】【銷售收款方式】新增該收款方式。"
                        ElseIf CSpay = "00004" Then
                            B1 = B1 & "匯入時，收款方式不得為儲值抵扣(00004)！！"
                        ElseIf CSpay = "00000" Then
                            B1 = B1 & "匯入時，收款方式不得為多種支付(00000)！！"
                        End If
                    End If
                    '判斷資料是否正確

                    If B1 <> "" Then
                        ' Raising with the collected text jumps to the Catch, which copies
                        ' Err.Description back into B1. So a row with any message adds nothing to
                        ' dtO, dtP or dtS.
                        strErr = B1
                        Err.Description = strErr
                        Err.Raise(1)
                    End If

                    ' The first data row always opens order 1. Each later row filters dtO by
                    ' customer, mobile and date (plus remark unless ComboCImport is "B"). No match
                    ' advances HasIsnumb; a match reuses that order's 編號. For example, rows 3 and
                    ' 4 with the same customer and date both get 1, and a different row 5 gets 2.
                    If Y = 3 Then
                        HasIsnumb = 1
                    Else
                        Dim csc100 = Fun_App10.Trim(.Range(sI & Y).Value & "")
                        Dim findM As String = ""
                        If ComboCImport.SelectedValue = "B" Then
                            ' Single quotes are doubled so that a name with an apostrophe does not
                            ' break the RowFilter expression.
                            findM = "顧客='" & CS2.Replace("'", "''") & "' and 行動電話='" & CS8.Replace("'", "''") & "'"
                            findM += " and 銷售日期='" & strDay1 & "'"
                        Else
                            findM = "顧客='" & CS2.Replace("'", "''") & "' and 行動電話='" & CS8.Replace("'", "''") & "'"
                            findM += " and 銷售日期='" & strDay1 & "'"
                            findM += " and 交易備註='" & csc100.Replace("'", "''") & "'"
                        End If
                        dtO.DefaultView.RowFilter = findM
                        If dtO.DefaultView.Count = 0 Then
                            HasIsnumb = HasIsnumb + 1
                            HasIN1 = ""
                        Else
                            HasIN1 = dtO.DefaultView.ToTable().Rows(0)("編號").ToString
                        End If
                    End If

                    ' A 編號 not yet in dtO gets a new header row. A sale date more than three
                    ' calendar months from now, in either direction, is added to the warnings in
                    ' B2 but is not rejected.
                    dtO.DefaultView.RowFilter = "編號='" & IIf(HasIN1 = "", HasIsnumb, HasIN1) & "'"
                    If dtO.DefaultView.Count = 0 Then
                        If System.Math.Abs(DateDiff(DateInterval.Month, Now, CDate(strDay1))) > 3 Then
                            B2 = B2 & "Excel行號 " & Y & " 銷售日期超過3個月以上:" & strDay1 & strNewLine
                        End If
                        Dim newRow As DataRow = dtO.NewRow()
                        newRow("DL") = "DL"
                        newRow("編號") = IIf(HasIN1 = "", HasIsnumb, HasIN1)
                        newRow("銷售日期") = strDay1
                        newRow("顧客代號") = cust_no
                        newRow("顧客") = CS2
                        newRow("行動電話") = CS8
                        newRow("郵遞區號") = gb
                        newRow("收件地址") = gv
                        newRow("服務員") = CS40
                        ' A blank freight or discount cell is stored as 0; otherwise the raw cell
                        ' value is stored.
                        newRow("運費") = IIf(.Range(sG & Y).Value & "" = "", 0, .Range(sG & Y).Value)
                        newRow("折扣") = IIf(.Range(sH & Y).Value & "" = "", 0, .Range(sH & Y).Value)
                        newRow("交易備註") = .Range(sI & Y).Value & ""
                        newRow("顧客付款方式") = CSpay
                        dtO.Rows.Add(newRow)
                    Else
                        ' For an existing order, the remark is merged: the new remark is first
                        ' removed from the stored one, then appended. For example, stored "A B"
                        ' plus new "A" becomes "B A". Nothing changes if either remark is blank.
                        Dim SearchKey As Short = dtO.Rows.IndexOf(dtO.Rows.Find(New Object() {Fun_App10.Trim(dtO.DefaultView.ToTable().Rows(0)("編號"))}))
                        If SearchKey >= 0 Then
                            Dim csc102 As String = ""
                            Dim csc103 As String = ""
                            csc102 = Fun_App10.Trim(.Range(sI & Y).Value & "")
                            csc103 = Fun_App10.Trim(dtO.Rows(SearchKey)("交易備註"))
                            If csc103.Trim <> "" And csc102.Trim <> "" Then
                                csc103 = csc103.Replace(csc102, "")
                                If csc103.Trim <> "" Then
                                    csc103 = csc103.Trim + " " + csc102
                                Else
                                    csc103 = csc102
                                End If
                                dtO.Rows(SearchKey)("交易備註") = csc103
                            End If
                        End If
                    End If

                    Dim cacs1 As String = ""
                    Dim cacs2 As String = ""
                    Dim dtD1 As New DataTable
                    Dim itemNo As Integer = 0
                    dtP.DefaultView.RowFilter = "編號='" & IIf(HasIN1 = "", HasIsnumb, HasIN1) & "'"
                    If dtP.DefaultView.Count = 0 Then
                        itemNo = 1
                    Else
                        itemNo = CDBL_X(dtP.DefaultView.ToTable().Rows(dtP.DefaultView.Count - 1)("序號").ToString) + 1
                    End If
                    If Fun_App10.Trim(.Range(sJ & Y).Value & "") <> "" Then
                        ' The product cell is matched against TBA011 C01, C30 or A01. The code
                        ' (A01) and name (C01) are kept, the quantity defaults to 1 and the price
                        ' to 0.
                        strSqlP = "select top 1 A01,C01 from TBA011 where 1=1 "
                        strSqlP += String.Format(" and (C01={0}", SqlInsert(.Range(sJ & Y).Value, False))
                        strSqlP += String.Format("      or C30={0}", SqlInsert(.Range(sJ & Y).Value, False))
                        strSqlP += String.Format("      or A01={0})", SqlInsert(.Range(sJ & Y).Value, False))
                        Fun_GetData(AdoConn1, strSqlP, dtD1, False)
                        If dtD1.Rows.Count > 0 Then
                            cacs1 = dtD1.Rows(0).Item(0).ToString
                            cacs2 = dtD1.Rows(0).Item(1).ToString
                        End If
                    End If
                    If cacs1.Trim <> "" Then
                        Dim newRow As DataRow = dtP.NewRow()
                        newRow("DLp") = "DL"
                        newRow("編號") = IIf(HasIN1 = "", HasIsnumb, HasIN1)
                        newRow("序號") = itemNo
                        newRow("商品代碼") = cacs1
                        newRow("商品名稱") = cacs2
                        newRow("商品數量") = IIf(.Range(sK & Y).Value & "" = "", 1, .Range(sK & Y).Value)
                        newRow("商品單價") = IIf(.Range(sL & Y).Value & "" = "", 0, .Range(sL & Y).Value)
                        dtP.Rows.Add(newRow)
                    Else
                        ' An unknown product rejects the row. A blank product cell adds an empty
                        ' placeholder line only when the order has no product lines yet.
                        If Fun_App10.Trim(.Range(sJ & Y).Value & "") <> "" Then
                            B1 = B1 & "系統內並無建立該商品: " & .Range(sJ & Y).Value & "　"
                            Err.Description = B1
                            Err.Raise(1)
                        End If
                        If dtP.DefaultView.Count <= 0 Then
                            Dim newRow As DataRow = dtP.NewRow()
                            newRow("DLp") = "DL"
                            newRow("編號") = IIf(HasIN1 = "", HasIsnumb, HasIN1)
                            newRow("序號") = itemNo
                            newRow("商品代碼") = ""
                            newRow("商品名稱") = ""
                            newRow("商品數量") = IIf(.Range(sK & Y).Value & "" = "", 1, .Range(sK & Y).Value)
                            newRow("商品單價") = IIf(.Range(sL & Y).Value & "" = "", 0, .Range(sL & Y).Value)
                            dtP.Rows.Add(newRow)
                        End If
                    End If

                    Dim xS1 As String = ""
                    Dim xS2 As String = ""
                    ' Service lines follow the same numbering as products. The service cell is
                    ' matched against TBA015 by C01 or A01, with two separate queries fetching A01
                    ' and C01. The price defaults to 0 and the quantity to 1.
                    dtS.DefaultView.RowFilter = "編號='" & IIf(HasIN1 = "", HasIsnumb, HasIN1) & "'"
                    If dtS.DefaultView.Count = 0 Then
                        itemNo = 1
                    Else
                        itemNo = CDBL_X(dtS.DefaultView.ToTable().Rows(dtS.DefaultView.Count - 1)("序號").ToString) + 1
                    End If
                    If Fun_App10.Trim(.Range(sM & Y).Value & "") <> "" Then
                        xS1 = Fun_GetData(AdoConn1, "select top 1 A01 from TBA015 where C01 =" & SqlInsert(.Range(sM & Y).Value, False) & " or A01 =" & SqlInsert(.Range(sM & Y).Value, False) & "", False)
                        xS2 = Fun_GetData(AdoConn1, "select top 1 C01 from TBA015 where C01 =" & SqlInsert(.Range(sM & Y).Value, False) & " or A01 =" & SqlInsert(.Range(sM & Y).Value, False) & "", False)
                    End If
                    If xS1.Trim <> "" Then
                        Dim newRow As DataRow = dtS.NewRow()
                        newRow("DLs") = "DL"
                        newRow("編號") = IIf(HasIN1 = "", HasIsnumb, HasIN1)
                        newRow("序號") = itemNo
                        newRow("服務代碼") = xS1
                        newRow("服務名稱") = xS2
                        newRow("服務單價") = IIf(.Range(sN & Y).Value & "" = "", 0, .Range(sN & Y).Value)
                        newRow("服務數量") = IIf(.Range(sO & Y).Value & "" = "", 1, .Range(sO & Y).Value)
                        dtS.Rows.Add(newRow)
                    Else
                        ' An unknown service rejects the row. A blank service cell adds an empty
                        ' placeholder only when the order has no service lines yet.
                        If Fun_App10.Trim(.Range(sM & Y).Value & "") <> "" Then
                            B1 = B1 & "系統內並無建立該服務項目: " & .Range(sM & Y).Value & "　"
                            Err.Description = B1
                            Err.Raise(1)
                        End If
                        If dtS.DefaultView.Count <= 0 Then
                            Dim newRow As DataRow = dtS.NewRow()
                            newRow("DLs") = "DL"
                            newRow("編號") = IIf(HasIN1 = "", HasIsnumb, HasIN1)
                            newRow("序號") = itemNo
                            newRow("服務代碼") = ""
                            newRow("服務名稱") = ""
                            newRow("服務單價") = IIf(.Range(sN & Y).Value & "" = "", 0, .Range(sN & Y).Value)
                            newRow("服務數量") = IIf(.Range(sO & Y).Value & "" = "", 1, .Range(sO & Y).Value)
                            dtS.Rows.Add(newRow)
                        End If
                    End If

                    ' INTRIGHT is incremented only when the row got through every check and insert
                    ' without raising.
                    INTRIGHT += 1
                    showmsg1(3)
                Catch ee As Exception
                    strErr = Err.Description
                    B1 = strErr
                    showmsg1(2)
                End Try

                ' For a failed row, the message and current time go into column Q, cells A through
                ' Q are shaded, and the text is added to List2. Column Q is used even when setCol
                ' chose other letters.
                If B1.Trim <> "" Then
                    .Range("Q" & 2).Value = fw("檢查結果")
                    .Range("Q" & Y).Value = fw(B1) & "【" & FormatDay(Now, "HH:mm") & "】"
                    INTERR += 1
                    .Range(sA & Y & ":" & "Q" & Y).Interior.Color = RGB(200, 160, 35)
                    Dim s2 As String = "Excel行號 " & Y & "：" & B1 & "【" & FormatDay(Now, "HH:mm") & "】"
                    List2.Items.Add(fw(s2))
                    List2.Refresh()
                Else
                    ' Successful rows are marked OK and have their fill cleared (ColorIndex -4142)
                    ' only when CheckOPEN is ticked.
                    If CheckOPEN.Checked = True Then
                        .Range("Q" & 2).Value = fw("檢查結果")
                        .Range("Q" & Y).Value = "OK"
                        .Range(sA & Y & ":" & "Q" & Y).Interior.ColorIndex = -4142
                    End If
                End If
                showmsg1(1)
                Y += 1
                ' Moving to the next row and reading its column-sA value feeds the loop's end
                ' test.
                A1 = .Range(sA & Y).Value
            Loop
            ' The date warnings from all rows are shown together in one message after the loop.
            If B2 <> "" Then
                B2 = "注意!!請檢查訂購日期是否輸入錯誤，以下：" & strNewLine2 & B2
                MsgBox_fw(B2, MsgBoxStyle.OkOnly, "")
            End If
            ' Y is the first blank row here. END1 is True only when the next three cells in column
            ' sA are also blank; otherwise data continues after the gap.
            Dim A As String = .Range(sA & Y + 1).Value
            Dim B As String = .Range(sA & Y + 2).Value
            Dim C As String = .Range(sA & Y + 3).Value
            If A = "" And B = "" And C = "" Then
                END1 = True
            Else
                END1 = False
            End If
        End With
    End Sub

End Class
