' Prepares data for printed documents. It splits product names into a name and a spec or picks one
' delimited segment from them, chooses warehouse-specific logo image names, and marks over-long
' detail rows by adding copies tagged with a suffix. It also blanks prices when settings call for
' it, looks up units and outstanding balance from the database, and builds the untaxed/tax/taxed
' text block. The Pu* settings steer every branch. The module fields Tlen, Ilen and A4_font_item
' carry layout widths between these helpers and their callers.
Partial Module Fun_Print
    ''' <summary>
    ''' Label width handed to PrnStr for each caption in the multi-line tax block built by printtax.
    ''' </summary>
    Dim Tlen As Int32
    ''' <summary>
    ''' Amount width handed to PrnStr for each figure in the multi-line tax block built by printtax.
    ''' </summary>
    Dim Ilen As Int32
    ''' <summary>
    ''' Added to 45 to form the length limit above which fix_tbz and fix_tby treat a name as too
    ''' long; public so callers can widen or narrow that limit.
    ''' </summary>
    Public A4_font_item As Integer

    ''' <summary>
    ''' Splits a name at its last "_" into product name and spec, or at its last "-" only when no
    ''' "_" is present. For example "Shirt_Red_L" gives spec "L" and name "Shirt_Red", and "A-B_C"
    ''' gives spec "C". A name without either separator comes back whole with an empty spec. Returns
    ''' False only if an exception is raised.
    ''' </summary>
    Private Function pri_名稱拆解規格(ByVal by_s原始名稱 As String, ByRef ref商品名稱 As String, ByRef ref規格 As String) As Boolean
        pri_名稱拆解規格 = True
        Dim strArray() As String
        Dim s原始名稱 As String = Trim(by_s原始名稱)
        Dim s規格 As String = ""
        ' Outputs get their defaults before the Try, so a failure leaves the trimmed original name
        ' and an empty spec.
        ref商品名稱 = s原始名稱
        ref規格 = ""
        Try
            strArray = Split(s原始名稱, "_")
            If strArray.Length >= 2 Then
                s規格 = strArray(strArray.Length - 1)
                ' Drops the spec plus its one separator character from the end: for "Shirt_Red_L"
                ' that is 11 - (1 + 1) = 9 characters, "Shirt_Red".
                s原始名稱 = Microsoft.VisualBasic.Left(s原始名稱, s原始名稱.Length - (s規格.Length + 1))
            Else
                strArray = Split(s原始名稱, "-")
                If strArray.Length >= 2 Then
                    s規格 = strArray(strArray.Length - 1)
                    s原始名稱 = Microsoft.VisualBasic.Left(s原始名稱, s原始名稱.Length - (s規格.Length + 1))
                End If
            End If
            ref商品名稱 = s原始名稱
            ref規格 = s規格
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks one segment of the trimmed name, split on the delimiter in PuC367, at the position
    ''' chosen by the letter in PuC359. If the delimiter is blank, the segment is missing or the
    ''' segment is blank, it keeps the whole trimmed name. Returns False only on an exception.
    ''' </summary>
    Private Function pri_蝦皮購物名稱拆解段(ByVal by_s原始名稱 As String, ByRef ref商品名稱 As String) As Boolean
        pri_蝦皮購物名稱拆解段 = True
        Dim strArray() As String
        Dim s原始名稱 As String = Trim(by_s原始名稱)
        ref商品名稱 = s原始名稱
        Try
            ' With no delimiter configured the function leaves early, still returning True with
            ' the trimmed name.
            If PuC367.Trim = "" Then
                Exit Function
            End If
            strArray = Split(s原始名稱, PuC367.Trim)
            Dim n As Int16 = 0
            ' Letters A to J map to zero-based segment indexes 0 to 9; any other value keeps n at
            ' 0, the first segment.
            Select Case PuC359
                Case "A"
                    n = 0
                Case "B"
                    n = 1
                Case "C"
                    n = 2
                Case "D"
                    n = 3
                Case "E"
                    n = 4
                Case "F"
                    n = 5
                Case "G"
                    n = 6
                Case "H"
                    n = 7
                Case "I"
                    n = 8
                Case "J"
                    n = 9
            End Select
            ' Guards the index: with delimiter "|", letter "C" and "X|Y|Z" there are 3 segments
            ' and n=2, so "Z" is taken; with "X|Y" the name is left whole.
            If strArray.Length >= n + 1 Then
                s原始名稱 = strArray(n)
                If s原始名稱.Trim = "" Then
                    s原始名稱 = Trim(by_s原始名稱)
                End If
            End If
            ref商品名稱 = s原始名稱
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the main logo image name. When PuC109 is "A" and the warehouse is not "10010", it uses
    ''' "EZ_IMG001_&lt;warehouse&gt;", but only if that file exists under Apppath\Image when
    ''' ck_file_exist is set; otherwise it falls back to the shared name. Warehouse data is then
    ''' reloaded through out_house_load unless load_file is False.
    ''' </summary>
    Public Sub subLogoSet(ByVal strPuWarehouse As String, Optional ByVal ck_file_exist As Boolean = True, Optional ByVal load_file As Boolean = True)
        If PuC109 = "A" And Not strPuWarehouse = "10010" Then
            If ck_file_exist Then
                'check PuIMGLOG_001 is exist
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\EZ_IMG001_" & strPuWarehouse) Then
                    PuIMGLOG_001 = "EZ_IMG001_" & strPuWarehouse
                Else
                    PuIMGLOG_001 = "EZ_IMG001"
                End If
            Else
                ' Without the existence check the warehouse-specific name is used even if no such
                ' file is present.
                PuIMGLOG_001 = "EZ_IMG001" & "_" & strPuWarehouse
            End If
        Else
            PuIMGLOG_001 = "EZ_IMG001"
        End If

        If load_file Then
            out_house_load(strPuWarehouse)
        End If
    End Sub
    ''' <summary>
    ''' Sets the two POS logo names the same way subLogoSet does. Each of 005 and 006 falls back to
    ''' its shared name on its own, so one can be warehouse-specific while the other is not. Nothing
    ''' is reloaded here.
    ''' </summary>
    Public Sub subPOS_LogoSet(ByVal strPuWarehouse As String, Optional ByVal ck_file_exist As Boolean = True)
        If PuC109 = "A" And Not strPuWarehouse = "10010" Then
            If ck_file_exist Then
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\EZ_IMG005_" & strPuWarehouse) Then
                    PuIMGLOG_005 = "EZ_IMG005_" & strPuWarehouse
                Else
                    PuIMGLOG_005 = "EZ_IMG005"
                End If
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\EZ_IMG006_" & strPuWarehouse) Then
                    PuIMGLOG_006 = "EZ_IMG006_" & strPuWarehouse
                Else
                    PuIMGLOG_006 = "EZ_IMG006"
                End If
            Else
                PuIMGLOG_005 = "EZ_IMG005" & "_" & strPuWarehouse
                PuIMGLOG_006 = "EZ_IMG006" & "_" & strPuWarehouse
            End If
        Else
            PuIMGLOG_005 = "EZ_IMG005"
            PuIMGLOG_006 = "EZ_IMG006"
        End If

    End Sub

    ''' <summary>
    ''' Finds item rows whose printed name would exceed 45 + A4_font_item and adds a marked copy of
    ''' each to tbz, then re-sorts. The copy keeps the keys and amounts, gets "!@#$%~" after
    ''' ItemName, and has its note, barcode and summary blanked. The printed name is built as in
    ''' printing: line breaks removed, the rewritten discount note appended when PuC25 is "A", and
    ''' numbering applied through PUC43_F.
    ''' </summary>
    Private Sub fix_tbz(ByRef tbz As DataTable)
        Dim tbZ1 As New DataTable
        Dim strName As String
        ' Copy then Rows.Clear leaves an empty table with the same columns, used to collect the
        ' long rows.
        tbZ1 = tbz.Copy
        tbZ1.Rows.Clear()
        Dim j As Integer = 0
        For i = 0 To tbz.Rows.Count - 1
            strName = ""
            ' Only rows whose 排序 is "1" get a built name and advance the counter j passed to
            ' PUC43_F, so numbering counts those rows only.
            If tbz.Rows(i).Item("排序").ToString = "1" Then
                If PuC25 = "A" Then
                    If Trim(tbz.Rows(i).Item("折扣備註")) <> "" Then
                        Dim s_折扣備註 As String = Trim(tbz.Rows(i).Item("折扣備註").Replace(Chr(10), "").Replace(Chr(13), ""))
                        Call pub_商品折扣_Replace(s_折扣備註, Trim(tbz.Rows(i).Item("ItemNameDef")), pub_代入上次單價)
                        strName = Trim(tbz.Rows(i).Item("ItemName").Replace(Chr(10), "").Replace(Chr(13), "")) & " " & s_折扣備註
                    Else
                        strName = Trim(tbz.Rows(i).Item("ItemName").Replace(Chr(10), "").Replace(Chr(13), ""))
                    End If
                Else
                    strName = Trim(tbz.Rows(i).Item("ItemName").Replace(Chr(10), "").Replace(Chr(13), ""))
                End If
                j = j + 1
                strName = PUC43_F(j, tbz, i, strName, "", False)
            End If
            ' Rows whose 排序 is "3" are never copied, whatever their length.
            If tbz.Rows(i).Item("排序") <> "3" Then
                If CLEN(strName) > 45 + A4_font_item Then
                    Dim myNewRow11 As DataRow = tbZ1.NewRow()
                    myNewRow11("明細序號") = tbz.Rows(i).Item("明細序號")
                    myNewRow11("Item") = tbz.Rows(i).Item("Item")
                    myNewRow11("ItemName") = tbz.Rows(i).Item("ItemName")
                    myNewRow11("數量") = tbz.Rows(i).Item("數量")
                    myNewRow11("定價") = tbz.Rows(i).Item("定價")
                    myNewRow11("ItemM") = tbz.Rows(i).Item("ItemM")
                    myNewRow11("折扣") = tbz.Rows(i).Item("折扣")
                    myNewRow11("ItemV") = tbz.Rows(i).Item("ItemV")
                    myNewRow11("折扣備註") = tbz.Rows(i).Item("折扣備註")
                    myNewRow11("排序") = tbz.Rows(i).Item("排序")
                    myNewRow11("摘要序號") = tbz.Rows(i).Item("摘要序號")
                    myNewRow11("配組代碼") = tbz.Rows(i).Item("配組代碼")
                    myNewRow11("Item條碼") = tbz.Rows(i).Item("Item條碼")
                    myNewRow11("摘要內容") = tbz.Rows(i).Item("摘要內容")
                    myNewRow11("明細排序") = tbz.Rows(i).Item("明細排序")
                    ' InsertAt with a position past the row count appends, so the long rows
                    ' collect in their original order.
                    tbZ1.Rows.InsertAt(myNewRow11, i)
                End If
            End If
        Next
        For i = 0 To tbZ1.Rows.Count - 1
            Dim myNewRow10 As DataRow = tbz.NewRow()
            myNewRow10("明細序號") = tbZ1.Rows(i).Item("明細序號")
            myNewRow10("Item") = tbZ1.Rows(i).Item("Item")
            myNewRow10("ItemName") = tbZ1.Rows(i).Item("ItemName") & "!@#$%~" '過長的列加上特殊符號暫存
            myNewRow10("數量") = tbZ1.Rows(i).Item("數量")
            myNewRow10("定價") = tbZ1.Rows(i).Item("定價")
            myNewRow10("ItemM") = tbZ1.Rows(i).Item("ItemM")
            myNewRow10("折扣") = tbZ1.Rows(i).Item("折扣")
            myNewRow10("ItemV") = tbZ1.Rows(i).Item("ItemV")
            myNewRow10("折扣備註") = ""
            myNewRow10("排序") = tbZ1.Rows(i).Item("排序")
            myNewRow10("摘要序號") = tbZ1.Rows(i).Item("摘要序號")
            myNewRow10("配組代碼") = tbZ1.Rows(i).Item("配組代碼")
            myNewRow10("Item條碼") = ""
            myNewRow10("摘要內容") = ""
            myNewRow10("明細排序") = tbZ1.Rows(i).Item("明細排序")
            ' Copies are placed at the top for now; the sort below moves them back.
            tbz.Rows.InsertAt(myNewRow10, i)

        Next
        ' The copies share 明細排序, 排序 and 摘要序號 with their source rows. The sort therefore brings
        ' each copy beside its source, and the ItemName suffix decides where it falls among them.
        tbz.DefaultView.Sort = "明細排序,排序,摘要序號,ItemName"
        ' The ByRef parameter is replaced by a new sorted table, so the caller's variable points
        ' to that table rather than the one passed in.
        tbz = tbz.DefaultView.ToTable()
    End Sub

    ''' <summary>
    ''' Same marking pass as fix_tbz for CodeName rows. Here the name is built for every row
    ''' regardless of 排序, and no PUC43_F numbering is applied, so only the name text and discount
    ''' note count toward the length.
    ''' </summary>
    Private Sub fix_tby(ByRef tby As DataTable)
        Dim tbY1 As New DataTable
        tbY1 = tby.Copy
        tbY1.Rows.Clear()
        For i = 0 To tby.Rows.Count - 1
            Dim strName As String = ""
            If PuC25 = "A" Then
                ' Appending "" lets a DBNull note compare as an empty string.
                If Trim(tby.Rows(i).Item("折扣備註") & "") <> "" Then
                    Dim s_折扣備註 As String = Trim(tby.Rows(i).Item("折扣備註").Replace(Chr(10), "").Replace(Chr(13), ""))
                    Call pub_商品折扣_Replace(s_折扣備註, Trim(tby.Rows(i).Item("CodeName")), pub_代入上次單價)
                    strName = Trim(tby.Rows(i).Item("CodeName").Replace(Chr(10), "").Replace(Chr(13), "")) & " " & s_折扣備註
                Else
                    strName = Trim(tby.Rows(i).Item("CodeName").Replace(Chr(10), "").Replace(Chr(13), ""))
                End If
            Else
                strName = Trim(tby.Rows(i).Item("CodeName")).Replace(Chr(10), "").Replace(Chr(13), "")
            End If
            If tby.Rows(i).Item("排序") <> "3" Then
                If CLEN(strName) > 45 + A4_font_item Then
                    Dim myNewRow11 As DataRow = tbY1.NewRow()
                    myNewRow11("明細序號") = tby.Rows(i).Item("明細序號")
                    myNewRow11("Code") = tby.Rows(i).Item("Code")
                    myNewRow11("CodeName") = tby.Rows(i).Item("CodeName")
                    myNewRow11("定價") = tby.Rows(i).Item("定價")
                    myNewRow11("CodeM") = tby.Rows(i).Item("CodeM")
                    myNewRow11("折扣") = tby.Rows(i).Item("折扣")
                    myNewRow11("CodeV") = tby.Rows(i).Item("CodeV")
                    myNewRow11("數量") = tby.Rows(i).Item("數量")
                    myNewRow11("折扣備註") = tby.Rows(i).Item("折扣備註")
                    myNewRow11("排序") = tby.Rows(i).Item("排序")
                    myNewRow11("摘要序號") = tby.Rows(i).Item("摘要序號")
                    myNewRow11("摘要內容") = tby.Rows(i).Item("摘要內容")
                    myNewRow11("明細排序") = tby.Rows(i).Item("明細排序")
                    tbY1.Rows.InsertAt(myNewRow11, i)
                End If
            End If
        Next
        For i = 0 To tbY1.Rows.Count - 1
            Dim myNewRow10 As DataRow = tby.NewRow()
            myNewRow10("明細序號") = tbY1.Rows(i).Item("明細序號")
            myNewRow10("Code") = tbY1.Rows(i).Item("Code")
            myNewRow10("CodeName") = tbY1.Rows(i).Item("CodeName") & "!@#$%~"
            myNewRow10("定價") = tbY1.Rows(i).Item("定價")
            myNewRow10("CodeM") = tbY1.Rows(i).Item("CodeM")
            myNewRow10("折扣") = tbY1.Rows(i).Item("折扣")
            myNewRow10("CodeV") = tbY1.Rows(i).Item("CodeV")
            myNewRow10("數量") = tbY1.Rows(i).Item("數量")
            myNewRow10("折扣備註") = ""
            myNewRow10("排序") = tbY1.Rows(i).Item("排序")
            myNewRow10("摘要序號") = tbY1.Rows(i).Item("摘要序號")
            myNewRow10("摘要內容") = ""
            myNewRow10("明細排序") = tbY1.Rows(i).Item("明細排序")
            tby.Rows.InsertAt(myNewRow10, i)
        Next
        tby.DefaultView.Sort = "明細排序,排序,摘要序號,CodeName"
        ' As in fix_tbz, the caller receives the newly sorted table through the ByRef parameter.
        tby = tby.DefaultView.ToTable()
    End Sub

    ''' <summary>
    ''' When PuC58 is "B" or "C", blanks prices in both tables in place so they print without
    ''' amounts. Setting 折扣 to 100 goes with the zeroed list price. The tby fields cleared depend on
    ''' PuC13.
    ''' </summary>
    Public Sub print0(ByRef tby As DataTable, ByRef tbz As DataTable, Optional ByVal bolA4All As Boolean = False)
        If PuC58 = "B" Or PuC58 = "C" Then
            Dim i As Integer
            For i = 0 To tby.Rows.Count - 1
                Dim strCodeOrItem As String = PuC13
                Select Case strCodeOrItem
                    Case "A"
                        ' Under PuC13 "A" the selling-price columns 售價 and Item售價 are zeroed along
                        ' with CodeM and ItemM; 定價 and 折扣 are left alone.
                        tby.Rows(i).Item("售價") = 0
                        tby.Rows(i).Item("CodeM") = 0
                        tby.Rows(i).Item("Item售價") = 0
                        tby.Rows(i).Item("ItemM") = 0
                    Case Else
                        tby.Rows(i).Item("定價") = 0
                        tby.Rows(i).Item("CodeM") = 0
                        tby.Rows(i).Item("折扣") = 100
                End Select

            Next
            ' tbz rows are cleared the same way whatever PuC13 holds.
            For i = 0 To tbz.Rows.Count - 1
                tbz.Rows(i).Item("定價") = 0
                tbz.Rows(i).Item("ItemM") = 0
                tbz.Rows(i).Item("折扣") = 100
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shipping variant of print0, switched by PuC269 instead of PuC58. It always zeroes 定價 and the
    ''' amount column and sets 折扣 to 100 in both tables.
    ''' </summary>
    Public Sub print0_出貨用(ByRef tby As DataTable, ByRef tbz As DataTable, Optional ByVal bolA4All As Boolean = False)
        If PuC269 = "B" Or PuC269 = "C" Then
            Dim i As Integer
            For i = 0 To tby.Rows.Count - 1
                tby.Rows(i).Item("定價") = 0
                tby.Rows(i).Item("CodeM") = 0
                tby.Rows(i).Item("折扣") = 100

            Next
            For i = 0 To tbz.Rows.Count - 1
                tbz.Rows(i).Item("定價") = 0
                tbz.Rows(i).Item("ItemM") = 0
                tbz.Rows(i).Item("折扣") = 100
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads each item's unit into tbUnit by building one IN list from the Item codes in tbz. The
    ''' left join keeps items without a unit, giving them an empty unit string. Fill adds to
    ''' whatever rows tbUnit already holds.
    ''' </summary>
    Public Sub getUnit(ByRef tbz As DataTable, ByRef tbUnit As DataTable)
        ' An empty table returns at once, which also avoids building an empty IN () clause.
        If tbz.Rows.Count = 0 Then Exit Sub
        Dim strSql As String = ""
        Dim strSelect As String = ""
        For i = 0 To tbz.Rows.Count - 1
            ' Quotes are doubled inside each code, so items A'1 and B build "'A''1','B',"; the
            ' trailing comma is cut just below.
            strSql = strSql & "'" & Trim(tbz.Rows(i).Item("Item")).Replace("'", "''") & "',"
        Next
        strSql = Microsoft.VisualBasic.Left(strSql, Len(strSql) - 1)
        strSelect = " select a.A01 as 商品代碼"
        strSelect = strSelect & "," & MLogin.Ft_IIF_Isnull("b.C01", "''") & " as 單位"
        strSelect = strSelect & " from (TBA011 a"
        strSelect = strSelect & " left join TBA105 b on a.C07=b.A01)"
        strSelect = strSelect & " where a.A01 in (" & strSql & ") order by a.A01"
        AdoConn1.objCmd.CommandText = strSelect
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbUnit)
    End Sub

    ''' <summary>
    ''' Reads C02 from TBB144 for the given A01/A02 pair, with both values passed through SqlInsert.
    ''' </summary>
    Private Function fun_get_custMoney(Optional ByVal strCid As String = "", Optional ByVal strSid As String = "") As Double
        '取目前欠款
        Dim strSql As String = ""
        Dim strSelect As String = ""
        strSql = " select C02 from TBB144 where A01={0}"
        strSql = strSql & " and A02={1}"
        strSql = String.Format(strSql, SqlInsert(strCid, False), SqlInsert(strSid, False))
        strSelect = Fun_GetData(AdoConn1, strSql, False)
        ' No row gives an empty string, which is turned into 0 so CDbl does not fail.
        If strSelect = "" Then strSelect = "0"
        Return CDbl(strSelect)
    End Function
    ''' <summary>
    ''' When PuC19 is "A", builds the untaxed/tax/taxed text from the calling form's three tax
    ''' boxes, rounded to Fun_App.prn_hdot decimals. RTN True gives three lines, each a label padded
    ''' to Tlen and an amount padded to Ilen, joined with LineS(1). RTN False gives one
    ''' space-separated line. PuC58 "D" or PuC19 other than "A" gives an empty string.
    ''' </summary>
    Public Function printtax(ByVal RTN As Boolean, ByRef formx As Form) As String
        Dim txt1 As New TextBox
        Dim txt2 As New TextBox
        Dim txt3 As New TextBox
        Dim pText111 As String = ""
        If PuC19 = "A" Then
            ' The boxes are found by form name. A form not listed keeps the new TextBoxes, whose
            ' Text is empty.
            Select Case formx.Name
                Case "frmDailySale"
                    txt1 = CType(formx, frmDailySale).Txttax1
                    txt2 = CType(formx, frmDailySale).Txttax2
                    txt3 = CType(formx, frmDailySale).Txttax3
                Case "frmDailySalePOSEZ"
                    txt1 = CType(formx, frmDailySalePOSEZ).Txttax1
                    txt2 = CType(formx, frmDailySalePOSEZ).Txttax2
                    txt3 = CType(formx, frmDailySalePOSEZ).Txttax3
                Case "frmCustOrder"
                    txt1 = CType(formx, frmCustOrder).Txttax1
                    txt2 = CType(formx, frmCustOrder).Txttax2
                    txt3 = CType(formx, frmCustOrder).Txttax3
                Case "frmReturnSale"
                    txt1 = CType(formx, frmReturnSale).Txttax1
                    txt2 = CType(formx, frmReturnSale).Txttax2
                    txt3 = CType(formx, frmReturnSale).Txttax3
            End Select
            If Not PuC58 = "D" Then
                If RTN Then
                    pText111 = PrnStr(Tlen, fw("未稅："), False) & PrnStr(Ilen, FormatRound(txt1.Text, Fun_App.prn_hdot, False), True) _
                        & LineS(1) & PrnStr(Tlen, fw("稅："), False) & PrnStr(Ilen, FormatRound(txt2.Text, Fun_App.prn_hdot, False), True) _
                        & LineS(1) & PrnStr(Tlen, fw("含稅："), False) & PrnStr(Ilen, FormatRound(txt3.Text, Fun_App.prn_hdot, False), True)
                Else
                    pText111 = fw("未稅：") & FormatRound(txt1.Text, Fun_App.prn_hdot, False) & Space(1) _
                        & fw("稅：") & FormatRound(txt2.Text, Fun_App.prn_hdot, False) & Space(1) _
                        & fw("含稅：") & FormatRound(txt3.Text, Fun_App.prn_hdot, False)
                End If
            End If
            Return pText111
        Else
            Return ""
        End If

    End Function

End Module
