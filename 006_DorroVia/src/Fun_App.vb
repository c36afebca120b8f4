' Checks whether inventory documents would drive stock negative and returns the first shortfall as
' a readable message. CkStack builds one SQL query per document type, joining the header table,
' its line table, the item table TBA011 and the stock table. Ck_odr_stack weighs each item's stock
' against orders plus this document's quantities. Ck_批號_有效日_庫存 does the same per batch and expiry
' row in the GS tables. All of them read switches from Fun_Days, such as PubDBType and PuC109.
' They return False only when no check could run, so callers must read the message outputs to
' learn whether stock is short.
Imports EZTSlogic
Partial Module Fun_App
    '#檢查庫存量是否足夠 回傳為False時有錯 item='TBB6,TBB5 引用時，庫存是依出貨單依單別而定 不要引用此函數

    Public Function CkStack(ByRef DB As EZTSlogic.ClassDB, ByVal souse As String, ByVal no1 As String, ByRef msg1 As String, Optional ByVal sx As Boolean = False, Optional ByVal strWHShoeName As String = "出貨據點:") As Boolean 'TBB006  'TBB5
        ' aa accumulates the SQL text; an empty aa after the Select means the document type is not
        ' supported.
        Dim aa As String = ""
        Dim tj As String = ""
        ' For ACCESS the stock side is whatever Ft_Acc_TBB5單號 returns for the document number. For
        ' other databases TBB005 is joined directly on item plus the warehouse column of the
        ' header.
        Select Case Fun_Days.PubDBType
            Case "ACCESS"
                Select Case souse.ToUpper
                    Case "TBB009"
                        ' Column order is fixed because the result is read by index later: 0 pro0,
                        ' 1 pro, 2 qty, 3 qty1, 4 qty2, 5 hw1. Adding a column before hw1 would
                        ' shift those indexes.
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        '廠商-單
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB009 a inner join TBB011 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join " & Ft_Acc_TBB5單號("TBB009", no1, "")
                        aa += " d on c.A01=d.A01)"
                        ' Only items whose trimmed C17 is empty are checked; the appended ''
                        ' literal adds nothing to the condition.
                        aa += " where a.A01 = {0} and rtrim(c.C17)='" & "" & "'"
                        ' The {0} placeholder is filled with SqlInsert(no1, False) only after the
                        ' whole string is built, so no other braces may appear in aa.
                        aa = String.Format(aa, SqlInsert(no1, False))

                    Case "TBB006"
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB006 a inner join TBB007 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join " & Ft_Acc_TBB5單號("TBB006", no1, "")
                        aa += " d on c.A01=d.A01)"
                        aa += " where a.A01 ={0} and rtrim(c.C17)='" & "" & "'"
                        aa = String.Format(aa, SqlInsert(no1, False))

                    Case "TBB016" '報廢單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB016 a inner join TBB017 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join " & Ft_Acc_TBB5單號("TBB016", no1, "")
                        aa += " d on c.A01=d.A01)"
                        aa += " where a.A01 = {0} and rtrim(c.C17)='" & "" & "'"
                        aa = String.Format(aa, SqlInsert(no1, False))

                    Case "TBB018" '其他出庫單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB018 a inner join TBB019 b on a.A01 = b.A01) "
                        ' Unlike the other document types, TBB018 lines carry the item in b.C02,
                        ' not b.C01.
                        aa += " inner join TBA011 c on b.C02 = c.A01) "
                        aa += " left join " & Ft_Acc_TBB5單號("TBB018", no1, "")
                        aa += " d on c.A01=d.A01)"
                        aa += " where a.A01 = {0} and rtrim(c.C17)='" & "" & "'"
                        aa = String.Format(aa, SqlInsert(no1, False))

                    Case "TBB107" '庫存盤點單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB107 a inner join TBB108 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join " & Ft_Acc_TBB5單號("TBB107", no1, "C02") '要多c02條件
                        aa += " d on c.A01=d.A01)"
                        aa += " where a.A01 ={0} and rtrim(c.C17)='" & "" & "'"
                        aa = String.Format(aa, SqlInsert(no1, False))

                    ' Unknown document types fall through with an empty query, which makes the
                    ' function return False at the check below.
                    Case Else
                        aa = ""
                        Exit Select
                End Select

            Case Else
                Select Case souse.ToUpper
                    Case "TBB009"
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        '廠商-單
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB009 a inner join TBB011 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        ' In this branch the header column that names the warehouse differs per
                        ' type: C43 for TBB009, C13 for TBB006 and TBB016, C11 for TBB018, C02 for
                        ' TBB107.
                        aa += " left join TBB005 d on c.A01=d.A01 and a.C43=d.A03)"
                        aa += " where a.A01 = " & SqlInsert(no1, False) & " and rtrim(c.C17)='" & "" & "'"

                    Case "TBB006"
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB006 a inner join TBB007 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join TBB005 d on c.A01=d.A01 and a.C13=d.A03)"
                        aa += " where a.A01 = " & SqlInsert(no1, False) & " and rtrim(c.C17)='" & "" & "'"

                    Case "TBB016" '報廢單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB016 a inner join TBB017 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join TBB005 d on c.A01=d.A01 and a.C13=d.A03)"
                        aa += " where a.A01 = " & SqlInsert(no1, False) & " and rtrim(c.C17)='" & "" & "'"

                    Case "TBB018" '其他出庫單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB018 a inner join TBB019 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C02 = c.A01) "
                        aa += " left join TBB005 d on c.A01=d.A01 and a.C11=d.A03)"
                        aa += " where a.A01 = " & SqlInsert(no1, False) & " and rtrim(c.C17)='" & "" & "'"

                    Case "TBB107" '庫存盤點單
                        aa = "SELECT TOP 1 c.A01 as pro0,c.C01 as pro,"
                        aa += Ft_IIF_Isnull("d.C01", "0") & " as qty,"
                        aa += Ft_IIF_Isnull("d.C03", "0") & " as qty1,"
                        aa += Ft_IIF_Isnull("d.C05", "0") & " as qty2,"
                        aa += Ft_IIF_Isnull("d.A03", "''") & " as hw1"
                        aa += " from (((TBB107 a inner join TBB108 b on a.A01 = b.A01) "
                        aa += " inner join TBA011 c on b.C01 = c.A01) "
                        aa += " left join TBB005 d on c.A01=d.A01 and a.C02=d.A03)"
                        aa += " where a.A01 = " & SqlInsert(no1, False) & " and rtrim(c.C17)='" & "" & "'"

                    Case Else
                        aa = ""
                        Exit Select
                End Select
        End Select
        ' False here means "no query for this document type", not "stock is short".
        If aa = "" Then Return False
        ' With sx the shortfall test is stock minus qty1 below zero. For example C01=10 and C03=15
        ' gives -5 and is flagged, while without sx only C01 below zero is flagged, so the same
        ' row passes.
        If sx = True Then
            tj = " and " & Ft_IIF_Isnull("d.C01", "0") & " - " & Ft_IIF_Isnull("d.C03", "0") & " < 0"
        Else
            tj = " and " & Ft_IIF_Isnull("d.C01", "0") & " < 0"
        End If
        ' tj is appended straight after the where clause, so every query branch must end with its
        ' where condition.
        aa = aa & tj
        '庫存足夠 catch value及retrun=true
        Dim tempdt As New DataTable
        ' The query runs on AdoConn1; the DB argument is not used for it.
        If Fun_GetData(AdoConn1, aa, tempdt, False) = True Then
            ' No rows means no item breaks the test; msg1 is cleared and the function still
            ' returns True.
            If tempdt.Rows.Count = 0 Then
                msg1 = ""
            Else
                Dim s As String = ""
                ' The warehouse name is looked up from hw1 only when PuC109 is "A" and hw1 is
                ' non-blank.
                If Fun_Days.PuC109 = "A" Then
                    If tempdt(0)(5).ToString.Trim <> "" Then
                        s = get_house_name(tempdt(0)(5).ToString.Trim)
                    Else
                        s = ""
                    End If
                Else
                    s = ""
                End If

                If sx = True Then
                    ' The shortage shown is qty - qty1 - qty2. For example qty=10, qty1=15, qty2=2
                    ' gives -7, printed with plain Convert.ToString and no rounding.
                    msg1 = strWHShoeName & s & "【" & tempdt(0)(0).ToString.Trim & "】【" & tempdt(0)(1).ToString() & "】的庫存不足，欠缺數 " & (Convert.ToString(Convert.ToDouble(tempdt(0)(2).ToString) - Convert.ToDouble(tempdt(0)(3).ToString) - Convert.ToDouble(tempdt(0)(4).ToString())))
                    ' The second line reports qty1 negated, so a qty1 of 15 prints as -15.
                    msg1 += Fun_Days.vbCrLf2 & "目前已被訂單鎖定庫存 " & (Convert.ToDouble(tempdt(0)(3).ToString) * -1).ToString
                Else
                    ' Without sx the shortage shown is just the negative stock qty, formatted
                    ' through FormatRound.
                    msg1 = strWHShoeName & s & "【" & tempdt(0)(0).ToString.Trim & "】【" & tempdt(0)(1).ToString() & "】的庫存不足，欠缺數 " & FormatRound(tempdt(0)(2).ToString, False, False)
                End If
            End If
            ' True is returned whether or not a shortage was found; msg1 being non-empty is the
            ' only shortage signal.
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills re_mydt3 with stock per item (qty), existing order commitments (ord), this document's
    ''' quantity (now_ord) and now_diff. Only items with now_diff below zero are kept, and
    ''' re_mydt3_show gets a copy of that result.
    ''' </summary>
    Public Function Ck_odr_stack(ByRef DB As ClassDB, ByVal hw1 As String, ByRef mydt3 As DataTable, ByRef re_mydt3 As DataTable, ByRef re_mydt3_show As DataTable, ByRef msg1 As String, Optional ByVal myDataFlag As String = "1") As Boolean
        '將mydt3 product 的訂單數(c02)+庫存數(c03) >0 作分別  ex:10 15 20 則update 10別改數20數
        Dim aa As String = ""
        Dim proid As String = ""

        ' When PuC235 or PuC26 is "B" the check is skipped: re_mydt3 is emptied and the result is
        ' True.
        If Fun_Days.PuC235 = "B" Or Fun_Days.PuC26 = "B" Then
            re_mydt3.Clear()
            Return True
        End If

        Try
            ' proid becomes the IN-list of the C01 item codes in mydt3; an empty mydt3 yields an
            ' empty IN list in the SQL.
            proid = tb_to_colstr(mydt3, "C01", True)

            ' With PuC236 "B" the query is limited to warehouse hw1. Otherwise stock and orders
            ' are summed across all warehouses per item, with hwid blank and hwname set from
            ' pub_全據點.
            If Fun_Days.PuC236 = "B" Then
                '據點
                aa = "Select rtrim(a.A03) As hwid,c.C01 As hwname,rtrim(a.A01) As proid,b.c01 As proname,a.C01 As qty,"
                aa += Ft_Cdbl("0") & " As now_ord,a.C03 As ord,"
                aa += Ft_Cdbl("0") & " As now_diff from (tbb005 a inner join tba011 b On a.A01=b.A01) inner join tba106 c On a.A03= c.A01 "
                aa += " where a.A03=" & SqlInsert(hw1, False) & " and a.A01 IN (" & proid & ") and b.C17='' order by a.A01"
            Else
                aa = "SELECT '' as hwid," & SqlInsert(Fun_Days.pub_全據點, False) & " as hwname,"
                aa += "rtrim(a.A01) as proid,max(b.c01) as proname,sum(a.C01) as qty,"
                aa += Ft_Cdbl("0") & " as now_ord,sum(a.C03) as ord,"
                aa += Ft_Cdbl("0") & " as now_diff"
                aa += " from (tbb005 a inner join tba011 b on a.A01=b.A01) inner join tba106 c on a.A03= c.A01 "
                aa += " where a.A01 IN (" & proid & ") and b.C17='' group by a.A01 order by a.A01"

            End If
            re_mydt3.Clear()
            ' The return value of Fun_GetData is ignored; a failed query leaves re_mydt3 empty,
            ' which ends in the False return below.
            Fun_GetData(DB, aa, re_mydt3, False) 'by db year
            If re_mydt3.Rows.Count > 0 Then
                Dim i As Integer
                Dim j As Integer
                '計算細數
                For i = 0 To re_mydt3.Rows.Count - 1
                    For j = 0 To mydt3.Rows.Count - 1
                        If re_mydt3.Rows(i).Item("proid").ToString.Trim = mydt3.Rows(j).Item("C01").ToString.Trim Then
                            '1:轉入>>2:更新>>3:刪除
                            If myDataFlag <> "1" Then
                                re_mydt3.Rows(i).Item("ord") = re_mydt3.Rows(i).Item("ord") - mydt3.Rows(j).Item("C02Old").ToString()
                            End If
                            re_mydt3.Rows(i).Item("now_ord") = mydt3.Rows(j).Item("C02").ToString()
                            ' now_diff = qty - (now_ord + ord). For example qty 20, ord 10 and
                            ' now_ord 15 gives -5, so the item is reported.
                            re_mydt3.Rows(i).Item("now_diff") = CDBL_X(re_mydt3.Rows(i).Item("qty")) - (CDBL_X(re_mydt3.Rows(i).Item("now_ord")) + CDBL_X(re_mydt3.Rows(i).Item("ord")))
                        End If
                    Next
                Next
            Else
                Return False
            End If

            ' ToTable builds a new table from the filtered view, so the caller's re_mydt3
            ' reference is replaced by a table holding only the short items.
            re_mydt3.DefaultView.RowFilter = "now_diff < 0"
            re_mydt3 = re_mydt3.DefaultView.ToTable
            '要減庫存
            If Fun_Days.PuC236 = "B" Then
                re_mydt3_show = re_mydt3.Copy
            Else
                re_mydt3_show = re_mydt3.Copy
            End If

        Catch ex As Exception
            ' msg1 receives the error text and False is returned; re_mydt3 may already be partly
            ' filled at that point.
            msg1 = Err.Description
            Return False
        End Try

        Return True
    End Function

    '檢查是否要比對批號 有效日
    Public Function Ck_批號_有效日_庫存(ByRef DB As EZTSlogic.ClassDB, ByVal by_tbName As String, ByVal by_tbNumber As String, ByRef ref_Ckmsg As String, ByRef referrmsg As String) As Boolean
        '出貨，出庫，其他出庫。成本，計算成本用
        'by_tbNumber = 單號，要指定所要產生的單號 如果是多單號要指定入第一個
        'ref_Ckmsg = 比對出來的錯誤型態。
        'referrmsg= 是否有回傳錯誤。
        ref_Ckmsg = ""
        ' Both outputs are cleared first, so callers see empty strings whenever no shortfall or
        ' error is found.
        referrmsg = ""

        Dim aa As String = ""
        Dim tj As String = ""
        Dim sb As String = ""
        ' The check runs only when publeB5GS is True and PuC24 is not "A"; otherwise it passes
        ' without querying.
        If publeB5GS = False Then Return True '是否比對有效日 set in set file find
        If Fun_Days.PuC24 = "A" Then Return True '是否比對有效日 set in set file find

        Try

            Select Case by_tbName.ToUpper

                Case "TBB017GS".ToUpper '報廢單
                    ' Each line is matched to TBB005GS on item, warehouse and the four detail keys
                    ' C03 to C06 against A04 to A07. WhName, ItemName, 批號 and 有效日 are aliased for
                    ' the message.
                    aa = "select a.*,b.C01 as invqty,c.C01 as WhName,d.C01 as ItemName,a.C03 as 批號,a.C04 as 有效日"
                    aa += " from (((TBB017GS a left join TBB005GS b on a.C01=b.A01 and a.C02=b.A03 and a.C03=b.A04 and a.C04=b.A05 and a.C05=b.A06 and a.C06=b.A07)"
                    aa += " left join TBA106 c on a.C02=c.A01)"
                    aa += " left join TBA011 d on a.C01=d.A01)"
                    aa += String.Format(" where a.A01={0}", SqlInsert(by_tbNumber, False))

                Case "TBB011GS".ToUpper '進貨單
                    aa = "select a.*,b.C01 as invqty,c.C01 as WhName,d.C01 as ItemName,a.C03 as 批號,a.C04 as 有效日"
                    aa += " from (((TBB011GS a left join TBB005GS b on a.C01=b.A01 and a.C02=b.A03 and a.C03=b.A04 and a.C04=b.A05 and a.C05=b.A06 and a.C06=b.A07)"
                    aa += " left join TBA106 c on a.C02=c.A01)"
                    aa += " left join TBA011 d on a.C01=d.A01)"
                    aa += String.Format(" where a.A01={0}", SqlInsert(by_tbNumber, False))

                Case "TBB019GS".ToUpper '其他出庫單
                    aa = "select a.*,b.C01 as invqty,c.C01 as WhName,d.C01 as ItemName,a.C03 as 批號,a.C04 as 有效日"
                    aa += " from (((TBB019GS a left join TBB005GS b on a.C01=b.A01 and a.C02=b.A03 and a.C03=b.A04 and a.C04=b.A05 and a.C05=b.A06 and a.C06=b.A07)"
                    aa += " left join TBA106 c on a.C02=c.A01)"
                    aa += " left join TBA011 d on a.C01=d.A01)"
                    aa += String.Format(" where a.A01={0}", SqlInsert(by_tbNumber, False))

                Case "TBB108GS".ToUpper '庫存盤點單
                    aa = "select a.*,b.C01 as invqty,c.C01 as WhName,d.C01 as ItemName,a.C03 as 批號,a.C04 as 有效日"
                    aa += " from (((TBB108GS a left join TBB005GS b on a.C01=b.A01 and a.C02=b.A03 and a.C03=b.A04 and a.C04=b.A05 and a.C05=b.A06 and a.C06=b.A07)"
                    aa += " left join TBA106 c on a.C02=c.A01)"
                    aa += " left join TBA011 d on a.C01=d.A01)"
                    aa += String.Format(" where a.A01={0}", SqlInsert(by_tbNumber, False))

                Case "TBB007GS".ToUpper '其他入庫單
                    aa = "select a.*,b.C01 as invqty,c.C01 as WhName,d.C01 as ItemName,a.C03 as 批號,a.C04 as 有效日"
                    aa += " from (((TBB007GS a left join TBB005GS b on a.C01=b.A01 and a.C02=b.A03 and a.C03=b.A04 and a.C04=b.A05 and a.C05=b.A06 and a.C06=b.A07)"
                    aa += " left join TBA106 c on a.C02=c.A01)"
                    aa += " left join TBA011 d on a.C01=d.A01)"
                    aa += String.Format(" where a.A01={0}", SqlInsert(by_tbNumber, False))

                ' Table names not listed pass with True and no query.
                Case Else
                    Return True

            End Select

            ' Ft_IIF_Isnull turns a missing stock row into 0, so a line with no matching TBB005GS
            ' row is never flagged as short.
            tj = " and " & Ft_IIF_Isnull("b.C01", "0") & " < 0"

            Dim mydt As New DataTable
            ' GetDataTable reports failure through sb instead of throwing; raising it here routes
            ' the failure to the Catch, which sets referrmsg.
            mydt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, aa & tj, sb)
            If sb.Trim <> "" Then
                Err.Description = sb
                Err.Raise(1)
            End If
            ' Only the first short row is reported, even when several lines are short.
            If mydt.Rows.Count >= 1 Then
                Dim s As String = ""
                Dim kk As String = Trim(mydt.Rows(0)("ItemName"))
                ref_Ckmsg = ""
                If Fun_Days.PuC109 = "A" Then
                    s = Trim(mydt.Rows(0)("WhName"))
                Else
                    s = ""
                End If
                ' Batch and expiry are added to the item text only when PuC841 and PuC842 are "A"
                ' respectively.
                If Fun_Days.PuC841 = "A" Then
                    kk = kk & " 批號:" & Trim(mydt.Rows(0)("批號"))
                End If
                If Fun_Days.PuC842 = "A" Then
                    kk = kk & " 有效日:" & Trim(mydt.Rows(0)("有效日"))
                End If

                ref_Ckmsg = s & "【" & kk & "】的庫存不足，欠缺數 " & FormatRound(mydt.Rows(0)("invqty"), False, False)

            End If
            ' True means the check ran; a shortage is signalled only by a non-empty ref_Ckmsg.
            Return True

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Highlights the colname1 cell of the last grid row using SelectColor after clearing the
    ''' previous selection. An empty grid is left untouched, and any exception, such as a missing
    ''' column, is swallowed.
    ''' </summary>
    Public Sub grid_chcolor(ByRef gv1 As DataGridView, Optional ByVal colname1 As String = "C01Name")
        If gv1.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            gv1.ClearSelection()
            gv1.DefaultCellStyle.SelectionBackColor = SelectColor
            gv1.Item(colname1, gv1.Rows.Count - 1).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the single-grid highlight to two grids, each with its own column name.
    ''' </summary>
    Public Sub grid_chcolor(ByRef gv1 As DataGridView, ByRef gv2 As DataGridView, ByVal colname1 As String, ByVal colname2 As String)
        grid_chcolor(gv1, colname1)
        grid_chcolor(gv2, colname2)
    End Sub


End Module
