' Builds a shipping-slip PDF for a Shopee API order, finds the warehouse used for shelf locations
' on a sales document, strips reserved and control characters from barcode keys, and summarises an
' order's product and service lines into a text flag. The PDF routine fills three DataTables
' through Prn出貨單PDF_蝦皮API and hands them to EZInvoice.InvoiceClient for layout. The shelf routine
' picks a warehouse code from a header row and its joined table, depending on which document table
' is named. The order-detail routine runs two queries and passes each result to
' fun_Del_gdCol_Flag, which appends to the same refDelFlag string. Errors are reported the same
' way throughout: Err.Description is set, Err.Raise jumps to the Catch, and the description comes
' back through referrmsg.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Windows.Forms
Imports System.Management
Imports System.Runtime.InteropServices

Partial Module Fun_Appdef


    ''' <summary>
    ''' Although declared As Object, it returns a Boolean. The output path is cleared on entry and
    ''' set only once the PDF has been generated, so a caller that gets False also gets an empty
    ''' path.
    ''' </summary>
    Function prigetPDF_訂單出貨單_蝦皮API(ByVal frmName As String, _
                                  ByVal str訂單單號 As String, _
                                  ByRef ref檔案暫存位置 As String, _
                                  ByRef referrmsg As String) As Object
        ref檔案暫存位置 = ""
        referrmsg = ""
        Dim chkzpl As New EZInvoice.InvoiceClient
        Dim stringWZ As String = ""
        ' A timestamp with millisecond precision keeps each PDF name distinct under
        ' StartupPath\Temp; the Temp folder has to exist already.
        Try
            Dim 檔案名稱 As String = ""
            檔案名稱 = Application.StartupPath & "\Temp\ordout" & Fun_Days.getDayyyyyMMddHHmmssfff() & ".pdf"

            Dim dt條碼 As New DataTable
            Dim dt明細 As New DataTable
            Dim dt後料 As New DataTable

            dt條碼.Columns.Add("text", GetType(String))

            ' The order of the detail columns depends on the flags. With only PuC361="B" and
            ' PuC840="A" set, the columns are 商品名稱, 規格, 數量, 架位. Prn出貨單PDF_蝦皮API fills the table
            ' under whatever schema is built here.
            dt明細.Columns.Add("商品名稱", GetType(String))
            If PuC361 = "B" Then
                dt明細.Columns.Add("規格", GetType(String))
            End If
            If PuC353 = "B" Then
                dt明細.Columns.Add("單價", GetType(String))
            End If
            If PuC363 = "B" Then
                dt明細.Columns.Add("貨號", GetType(String))
            End If
            dt明細.Columns.Add("數量", GetType(String))
            If PuC840 = "A" Then
                dt明細.Columns.Add("架位", GetType(String))
            End If
            dt後料.Columns.Add("商品小計", GetType(String))
            dt後料.Columns.Add("訂單總計", GetType(String))
            dt後料.Columns.Add("備註", GetType(String))
            dt後料.Columns.Add("QRCODE", GetType(String))


            Dim s_filepath As String = ""
            ' Fills the three tables and returns s_filepath and stringWZ. On failure, a fixed
            ' reprint message goes to the Catch.
            If Prn出貨單PDF_蝦皮API(str訂單單號, s_filepath, dt條碼, dt明細, dt後料, stringWZ) = False Then
                Err.Description = "出貨單印出失敗,請重新列印一次."
                Err.Raise(1)
            End If



            'dt條碼=> text=> 條碼
            'dt明細=> 
            '   商品名稱=明細
            '   數        =數量
            '   架位    =架位

            'dt後料=> 
            '   商品小計=金額小計
            '   訂單總計=金額總計
            '   備註=客戶叫貨單號
            '   QRCode= QRCode圖檔


            Dim int排版代號 As Int16 = 9

            ' The layout code comes from PuC354: "A" gives 10, "C" gives 12, "D" gives 14, and any
            ' other value keeps the default of 9.
            Select Case PuC354
                Case "A"
                    int排版代號 = 10
                Case "C"
                    int排版代號 = 12
                Case "D"
                    int排版代號 = 14
                Case Else
                    int排版代號 = 9
            End Select

            ' On failure, stringWZ (which the call can overwrite) becomes the error message.
            If chkzpl.fun_prn_蝦皮出貨單(s_filepath, _
                                 str訂單單號, _
                                 dt條碼, _
                                 dt明細, _
                                 dt後料, _
                                 10, _
                                 int排版代號, _
                          檔案名稱, _
                          True, _
                          stringWZ) = False Then
                Err.Description = stringWZ
                Err.Raise(1)
            End If

            ref檔案暫存位置 = 檔案名稱
            ' The bookkeeping after a successful print has its own Try with an empty Catch, so a
            ' failure while updating the print time or logging the order still leaves the function
            ' returning True with the PDF path set.
            Try
                ' A blank order number skips both the print-time update and the success record in
                ' pub_dt_PDF_印出貨單成功.
                If str訂單單號.Trim <> "" Then
                    '更新列印時間
                    sub_Update_prn(str訂單單號)
                    '列印成功記錄 
                    Dim r_As As DataRow = pub_dt_PDF_印出貨單成功.NewRow
                    r_As.Item("OrderID") = str訂單單號
                    pub_dt_PDF_印出貨單成功.Rows.Add(r_As)
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 取得訂單資訊
    ''' </summary>
    Function fun_架位據點計算(ByVal s_單據tb As String, _
                              ByVal s_單據單號 As String, _
                              ByRef ref架位倉庫代號 As String, _
                              ByRef referrmsg As String) As Boolean
        ' The warehouse code is written to ref架位倉庫代號 only when a row is found. It is not cleared
        ' first, so on no match, or when PuC840 is not "A", the caller's value stays as it was and
        ' the result is still True.
        Dim s_sql As String = ""
        Dim dt As New DataTable
        Dim strErr As String = ""
        referrmsg = ""
        Try
            '銷貨 QA059
            If PuC840 = "A" Then
                ' s_單據tb picks the table and therefore the fallback column. TBB009 and TBB009D use
                ' C43, TBB009L and TBB009Q use C63, and TBB009R uses C43 after its own joined
                ' field. Any other name is treated as a parameter error.
                Select Case s_單據tb
                    Case "TBB009"
                        s_sql = " select a.A01,a.C33,a.C43,b.C10,b.C11 from TBB009 a "
                        s_sql &= " left join TBA106 b On a.C43=b.A01 "
                        s_sql &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(s_單據單號, False))
                        dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, s_sql, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        ' If the document number finds no header row, the function succeeds
                        ' without setting a warehouse.
                        If dt.Rows.Count <= 0 Then Return True
                        '找架位的使用的據點
                        If Fun_App10.Trim(dt.Rows(0).Item("C33")) <> "" Then
                            If Fun_App10.Trim(dt.Rows(0).Item("C10")) <> "" Then
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C10"))
                            Else
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C43"))
                            End If
                        Else
                            If Fun_App10.Trim(dt.Rows(0).Item("C11")) <> "" Then
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C11"))
                            Else
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C43"))
                            End If
                        End If
                    Case "TBB009D"
                        s_sql = " select a.A01,a.C33,a.C43,b.C10,b.C11 from TBB009D a "
                        s_sql &= " left join TBA106 b On a.C43=b.A01 "
                        s_sql &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(s_單據單號, False))
                        dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, s_sql, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        If dt.Rows.Count <= 0 Then Return True
                        '找架位的使用的據點
                        If Fun_App10.Trim(dt.Rows(0).Item("C33")) <> "" Then
                            If Fun_App10.Trim(dt.Rows(0).Item("C10")) <> "" Then
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C10"))
                            Else
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C43"))
                            End If
                        Else
                            If Fun_App10.Trim(dt.Rows(0).Item("C11")) <> "" Then
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C11"))
                            Else
                                ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C43"))
                            End If
                        End If
                    Case "TBB009L"
                        s_sql = " select a.A01,a.C33,a.C63,b.C10,b.C11 from TBB009L a "
                        s_sql &= " left join TBA106 b On a.C63=b.A01 "
                        s_sql &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(s_單據單號, False))
                        dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, s_sql, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        If dt.Rows.Count <= 0 Then Return True
                        '找架位的使用的據點
                        If Fun_App10.Trim(dt.Rows(0).Item("C10")) <> "" Then
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C10"))
                        Else
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C63"))
                        End If

                    Case "TBB009Q"
                        s_sql = " select a.A01,a.C33,a.C63,b.C10,b.C11 from TBB009Q a "
                        s_sql &= " left join TBA106 b On a.C63=b.A01 "
                        s_sql &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(s_單據單號, False))
                        dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, s_sql, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        If dt.Rows.Count <= 0 Then Return True
                        '找架位的使用的據點
                        If Fun_App10.Trim(dt.Rows(0).Item("C10")) <> "" Then
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C10"))
                        Else
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C63"))
                        End If

                    Case "TBB009R"
                        ' TBB009R joins TBB107 through C50 rather than TBA106, and prefers that
                        ' table's C03 (aliased outWH) over the header's C43.
                        s_sql = " select a.A01,a.C33,a.C43,a.C50,b.C03 as outWH from TBB009R a left join TBB107 b on a.C50=b.A01"
                        s_sql &= String.Format(" where a.A01={0}", Fun_Days.SqlInsert(s_單據單號, False))
                        dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, s_sql, strErr)
                        If strErr.Trim <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        If dt.Rows.Count <= 0 Then Return True
                        '找架位的使用的據點
                        If Fun_App10.Trim(dt.Rows(0).Item("outWH")) <> "" Then
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("outWH"))
                        Else
                            ref架位倉庫代號 = Fun_App10.Trim(dt.Rows(0).Item("C43"))
                        End If
                    Case Else
                        Err.Description = "工程師!!參數錯誤!!"
                        Err.Raise(1)

                End Select
            End If
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 取代條碼可能之錯誤或特殊字元
    ''' </summary>
    Public Function ReplaceData_KeyID(ByRef rData As String, ByRef errMessage As String) As Boolean
        Try
            ' Blank or whitespace-only input returns True at once, without trimming rData or
            ' clearing errMessage.
            If Fun_App10.Trim(rData) = "" Then
                Return True
            End If

            ' rData is passed ByRef, so the caller's variable receives the trimmed and stripped
            ' value.
            rData = Fun_App10.Trim(rData)
            errMessage = ""
            '取代條碼可能之錯誤或特殊字元
            If rData.IndexOf(Chr(42)) >= 0 Then
                rData = rData.Replace(Chr(42), "")
            End If
            If rData.IndexOf(Chr(124)) >= 0 Then
                rData = rData.Replace(Chr(124), "")
            End If
            If rData.IndexOf(Chr(92)) >= 0 Then
                rData = rData.Replace(Chr(92), "")
            End If

            If rData.IndexOf(Chr(58)) >= 0 Then
                rData = rData.Replace(Chr(58), "")
            End If

            If rData.IndexOf(Chr(34)) >= 0 Then
                rData = rData.Replace(Chr(34), "")
            End If

            If rData.IndexOf(Chr(60)) >= 0 Then
                rData = rData.Replace(Chr(60), "")
            End If

            If rData.IndexOf(Chr(62)) >= 0 Then
                rData = rData.Replace(Chr(62), "")
            End If


            If rData.IndexOf(Chr(63)) >= 0 Then
                rData = rData.Replace(Chr(63), "")
            End If
            If rData.IndexOf(Chr(47)) >= 0 Then
                rData = rData.Replace(Chr(47), "")
            End If
            If rData.IndexOf(Chr(35)) >= 0 Then
                rData = rData.Replace(Chr(35), "")
            End If

            If rData.IndexOf(Chr(9)) >= 0 Then
                rData = rData.Replace(Chr(9), "")
            End If

            If rData.IndexOf(Chr(10)) >= 0 Then
                rData = rData.Replace(Chr(10), "")
            End If
            If rData.IndexOf(Chr(12)) >= 0 Then
                rData = rData.Replace(Chr(12), "")
            End If
            If rData.IndexOf(Chr(13)) >= 0 Then
                rData = rData.Replace(Chr(13), "")
            End If
            If rData.IndexOf(Chr(0)) >= 0 Then
                rData = rData.Replace(Chr(0), "")
            End If
            If rData.IndexOf(Chr(8)) >= 0 Then
                rData = rData.Replace(Chr(8), "")
            End If
            If rData.IndexOf(Chr(22)) >= 0 Then
                rData = rData.Replace(Chr(22), "")
            End If


            If rData.IndexOf(Chr(26)) >= 0 Then
                rData = rData.Replace(Chr(26), "")
            End If

            If rData.IndexOf(Chr(27)) >= 0 Then
                rData = rData.Replace(Chr(27), "")
            End If

            If rData.IndexOf(Chr(28)) >= 0 Then
                rData = rData.Replace(Chr(28), "")
            End If

            If rData.IndexOf(Chr(29)) >= 0 Then
                rData = rData.Replace(Chr(29), "")
            End If

            If rData.IndexOf(Chr(30)) >= 0 Then
                rData = rData.Replace(Chr(30), "")
            End If

            If rData.IndexOf(Chr(31)) >= 0 Then
                rData = rData.Replace(Chr(31), "")
            End If

            If rData.IndexOf("?") >= 0 Then
                rData = rData.Replace("?", "")
            End If

            ' errMessage is only assigned in the Catch. On the normal path it stays as reset
            ' above, so this check passes and the function returns True.
            If errMessage.Trim <> "" Then Return False
            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each row whose name column is not blank contributes "name *qty", with the quantity formatted
    ''' by Fun_Days.FormatRound, and the entries are joined with commas. For example, rows (A,2),
    ''' (blank), (B,1) become "A *2,B *1", prefixed with fw(byHandmsg &amp; ":").
    ''' </summary>
    Public Function fun_Del_gdCol_Flag(ByVal sdtItem As DataTable, ByVal byColName As String, ByVal byColqtyName As String, ByVal byHandmsg As String, ByRef refDelFlag As String, ByRef referrmsg As String) As Boolean
        Dim s_flag As String = ""
        Try
            For i = 0 To sdtItem.Rows.Count - 1
                If Fun_App10.Trim(sdtItem.Rows(i).Item(byColName)) <> "" Then
                    If s_flag.Trim = "" Then
                        s_flag = Fun_App10.Trim(sdtItem.Rows(i).Item(byColName)) & " *" & Fun_Days.FormatRound(sdtItem.Rows(i).Item(byColqtyName), False, False)
                    Else
                        s_flag &= "," & Fun_App10.Trim(sdtItem.Rows(i).Item(byColName)) & " *" & Fun_Days.FormatRound(sdtItem.Rows(i).Item(byColqtyName), False, False)
                    End If
                End If
            Next
            If s_flag.Trim <> "" Then
                s_flag = Fun_frmAuto.fw(byHandmsg & ":") & s_flag
            End If
            ' A non-empty refDelFlag gets ";" and then this call's text. This happens even when no
            ' row contributed, so a caller chaining several calls gets one ";" per call after the
            ' first non-empty value.
            If refDelFlag.Trim <> "" Then
                refDelFlag = refDelFlag & ";" & s_flag
            Else
                refDelFlag = refDelFlag & s_flag
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Function fun_Del_訂單明細紀錄(ByVal by_單號 As String,
                                                  ByRef refDelFlag As String, ByRef referrmsg As String) As Boolean
        ' Unless PuC41 is "Y", the function returns True and leaves refDelFlag untouched.
        If PuC41 <> "Y" Then Return True
        Dim strSql As New StringBuilder
        Dim sdt As New DataTable
        Dim sdt2 As New DataTable
        Try
            ' Doubling single quotes keeps an order number that contains an apostrophe from ending
            ' the quoted literal in the concatenated SQL below.
            Dim s_單號 As String = Replace(by_單號, "'", "''")
            strSql.Clear()
            ' Product lines come from two tables. TBB011L contributes rows where C17 is null or
            ' empty, and TBB011LGR contributes rows where C17 is filled, each with its TBA011 name
            ' and C02 quantity.
            strSql.AppendLine("select ")
            strSql.AppendLine("rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,")
            strSql.AppendLine("a.C02")
            strSql.AppendLine("From (TBB011L a left join TBA011 b on a.C01=b.A01)")
            strSql.AppendLine("Where a.A01='" & s_單號 & "' ")
            strSql.AppendLine("and " & Ft_IIF_Isnull("a.C17", "''") & "=''")
            strSql.AppendLine("union all")
            strSql.AppendLine("select ")
            strSql.AppendLine("rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,")
            strSql.AppendLine("a.C02")
            strSql.AppendLine("From (TBB011LGR a left join TBA011 b on a.C01=b.A01)")
            strSql.AppendLine("Where a.A01='" & s_單號 & "' ")
            strSql.AppendLine("and " & Ft_IIF_Isnull("a.C17", "''") & "<>''")
            sdt2.Clear()
            ' Both queries run through the shared AdoConn1.objCmd and objAdapt. Each adapter is
            ' filled before CommandText is replaced, so the order of these steps has to stay as it
            ' is.
            AdoConn1.objCmd.CommandText = strSql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(sdt2)


            ' Service lines come from TBB010L rows whose C24 is an empty string, named through
            ' TBA015, with C22 as the quantity.
            strSql.Clear()
            strSql.AppendLine("select ")
            strSql.AppendLine("rtrim(a.C01) as C01,b.C01 as C01Name")
            strSql.AppendLine(",a.C22")
            strSql.AppendLine(" from (TBB010L a left join TBA015 b on a.C01=b.A01) ")
            strSql.AppendLine(" where a.A01='" & s_單號 & "'")
            strSql.AppendLine(" and a.C24=''")
            sdt.Clear()
            AdoConn1.objCmd.CommandText = strSql.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(sdt)


            ' Products are appended before services, so refDelFlag ends up as the product summary,
            ' then ";", then the service summary. The Boolean results of these calls are ignored,
            ' so a failure in either one does not make this function return False.
            fun_Del_gdCol_Flag(sdt2, "C01Name", "C02", "商品", refDelFlag, referrmsg)
            fun_Del_gdCol_Flag(sdt, "C01Name", "C22", "服務", refDelFlag, referrmsg)

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
