' Loads the printable data for one document, keyed by strA01 and strA02, into three tables: tbx
' gets the header row joined to lookup tables, tby the top-level service lines, and tbz the item
' lines. The calling form's Name picks the table family (strTb009/010/011) and which header
' columns hold join keys, and bolList with bolTemp can switch to the T tables. Global settings
' PuC166, PuC325, PuC156 and PuC160 change columns and add UNION branches. Every query reuses
' AdoConn1's command and adapter, so CommandText is reset right before each Fill. tbz is re-sorted
' by 明細排序 at the end.
Partial Module Fun_Print

    ''' <summary>
    ''' tbz is reassigned at the end, so the caller's variable receives a new sorted table. strSeat
    ''' is appended raw to the header select list, so a non-empty value must begin with a comma. The
    ''' two opby_ lists go verbatim inside IN (...), so they must already be comma-separated SQL
    ''' literals.
    ''' </summary>
    Public Sub sub_PrnA58_78_SQL(ByRef tbx As DataTable, ByRef tby As DataTable, ByRef tbz As DataTable, strA01 As String, strA02 As String, ByRef formx As Form, Optional bolList As Boolean = False, Optional bolTemp As Boolean = False, Optional bolPrnAdd As Boolean = False, Optional strSeat As String = "", Optional opby_sin_服務分類 As String = "", Optional opby_snotin_服務分類 As String = "")

        Dim strTb009 As String = ""
        Dim strTb010 As String = ""
        Dim strTb011 As String = ""
        ' strDB01 and strZ01 name the header columns joined to d (TBB009AC) and g (TBA106). strGot
        ' holds extra header columns, with no leading or trailing comma.
        Dim strDB01 As String = ""
        Dim strGot As String = ""
        Dim strZ01 As String = ""
        Dim sql As String

        print_size_ch()

        ' Doubling single quotes keeps both keys valid inside the '...' literals used in every
        ' WHERE below. strSeat and the opby_ lists are not touched here.
        strA01 = Replace(strA01, "'", "''")
        strA02 = Replace(strA02, "'", "''")

        If formx.Name = "frmDailySale" Or formx.Name = "frmDailySalePOSEZ" Then
            strTb009 = "TBB009"
            strTb010 = "TBB010"
            strTb011 = "TBB011"
            strDB01 = "C46"
            strZ01 = "C43"
            strGot = "'1' as 來源"
            strGot &= ",(select " & Ft_IIF_Isnull("C72", "''") & " as C72 from TBB009L where A01=a.C33) as 物流備註一"
            strGot &= ",(select " & Ft_IIF_Isnull("C73", "''") & " as C73 from TBB009L where A01=a.C33) as 物流備註二"
        ElseIf formx.Name = "frmCustOrder" Or formx.Name = "frmCustOrderIn2" _
            Or formx.Name = "afrmTest2" Or formx.Name = "frmQuotationPrn" Or formx.Name = "frmCustOrderDelete" Or formx.Name = "frmRepair" Then
            strTb009 = "TBB009L"
            strTb010 = "TBB010L"
            strTb011 = "TBB011L"
            ' The _D names, such as TBB009L_D, still start with TBB009L, so the six-join header
            ' branch below applies to them.
            If formx.Name = "frmCustOrderDelete" Then strTb009 &= "_D" : strTb010 &= "_D" : strTb011 &= "_D"
            ' frmRepair replaces all three names, which is why TBB179 is tested separately when
            ' the joins are chosen.
            If formx.Name = "frmRepair" Then strTb009 = "TBB179" : strTb010 = "TBB180" : strTb011 = "TBB181"
            strDB01 = "C47"
            strZ01 = "C63"
            ' Only this family exposes the e and f lookups (物流商, 物流方式), and those joins exist only
            ' in the six-join branch.
            strGot = Ft_IIF("a.C45='1'", "a.C70", "a.C68") & " as OutDay,'2' as 來源,"
            strGot &= Ft_IIF_Isnull("e.C01", "''") & " as 物流商," & Ft_IIF_Isnull("f.C01", "''") & " as 物流方式,"
            strGot &= Ft_IIF_Isnull("a.C72", "''") & " as 物流備註一," & Ft_IIF_Isnull("a.C73", "''") & " as 物流備註二"
            strGot &= ",a.C03 as 訂單備註"
            strGot &= ",a.C87 as 系統備註"
        ElseIf formx.Name = "frmReturnSale" Then
            ' strTb010 stays empty for frmReturnSale, so the service query and the service
            ' component branch are both skipped for this form.
            strTb009 = "TBB009R"
            strTb011 = "TBB011R"
            strDB01 = "C46"
            strZ01 = "C43"
            strGot = "'1' as 來源,(select " & Ft_IIF_Isnull("C72", "''") & " as C72 from TBB009L where A01=a.C33) as 物流備註一,(select " & Ft_IIF_Isnull("C73", "''") & " as C73 from TBB009L where A01=a.C33) as 物流備註二"
        Else
            strTb009 = "TBB009"
            strTb010 = "TBB010"
            strTb011 = "TBB011"
            strDB01 = "C46"
            strZ01 = "C43"
            strGot = "'1' as 來源"
            strGot &= ",(select " & Ft_IIF_Isnull("C72", "''") & " as C72 from TBB009L where A01=a.C33) as 物流備註一"
            strGot &= ",(select " & Ft_IIF_Isnull("C73", "''") & " as C73 from TBB009L where A01=a.C33) as 物流備註二"
        End If

        ' bolTemp only swaps tables when bolList is also set, but later it gates the bolPrnAdd
        ' filters regardless of bolList.
        If bolList = True Then
            If bolTemp = True Then
                strTb009 = "TBB009T"
                strTb010 = "TBB010T"
                strTb011 = "TBB011T"
                strDB01 = "C46"
                strZ01 = "C43"
                strGot = "'1' as 來源"
                strGot &= ",(select " & Ft_IIF_Isnull("C72", "''") & " as C72 from TBB009L where A01=a.C33) as 物流備註一"
                strGot &= ",(select " & Ft_IIF_Isnull("C73", "''") & " as C73 from TBB009L where A01=a.C33) as 物流備註二"
            End If
        End If

        sql = " Select a.*," & Ft_IIF_Isnull("b.C20", "''") & " as ps1," & Ft_IIF_Isnull("b.C40", "''") & " as ps2,"

        ' PuC166 sets the VName format: "A" gives C17 + space + C02, "B" gives A01 + space + C02,
        ' and any other value gives C02 alone.
        If PuC166 = "A" Then
            sql &= Ft_IIF_Isnull("rtrim(b.C17)+' '+rtrim(b.C02)", "''") & " as VName,"
        ElseIf PuC166 = "B" Then
            sql &= Ft_IIF_Isnull("rtrim(b.A01)+' '+rtrim(b.C02)", "''") & " as VName,"
        Else
            sql &= Ft_IIF_Isnull("rtrim(b.C02)", "''") & " as VName,"
        End If

        sql &= Ft_IIF_Isnull("c.C02", "''") & " as EmpName,"
        sql &= Ft_IIF_Isnull("b.C01", "''") & "as Cid,"
        sql &= " b.C43 as 統編,"
        sql &= " b.C44 as 抬頭,"
        ' A non-empty C46 is bracketed before C47: C46 'X' and C47 'Y' give '[X]Y', while an empty
        ' C46 gives 'Y'.
        sql &= Ft_IIF("b.C46=''", "''", "'['+b.C46+']'") & "+b.C47 as 聯絡地,"
        sql &= Ft_IIF_Isnull("d.C01", "''") & " as 付款方式,"
        sql &= Ft_IIF_Isnull("g.C01", "''") & " as WHName,"
        ' The previous fragment ends with a comma, so strGot must be non-empty. Every branch above
        ' sets it.
        sql &= strGot
        sql &= strSeat

        ' Each left join closes one parenthesis opened after from, so the count of opening
        ' parentheses must equal the number of joins: six here, four below.
        If strTb009.StartsWith("TBB009L") OrElse strTb009 = "TBB179" Then
            sql &= " from ((((((" & strTb009 & " a "
            sql &= " left join TBA037 b on a.C04=b.A01)"
            sql &= " left join TBA007 c on a.C05=c.A01) "
            sql &= " left join TBB009AC d on a." & strDB01 & "=d.A01)"
            sql &= " left join TBA103 e on a.C59=e.A01)"
            sql &= " left join TBA104 f on a.C59=f.A01 and a.C62=f.A02)"
            sql &= " left join TBA106   g on a." & strZ01 & "=g.A01)"
            sql &= " Where a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"
        Else
            sql &= " from ((((" & strTb009 & " a "
            sql &= " left join TBA037 b on a.C04=b.A01)"
            sql &= " left join TBA007 c on a.C05=c.A01) "
            sql &= " left join TBB009AC d on a." & strDB01 & "=d.A01)"
            sql &= " left join TBA106   g on a." & strZ01 & "=g.A01)"
            sql &= " Where a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"
        End If

        AdoConn1.objCmd.CommandText = sql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbx)

        ' frmReturnSale has no service table, so tby is left as passed in.
        If formx.Name <> "frmReturnSale" Then

            sql = " Select  a.A03 as keys,a.C01 as Code,b.C01 as CodeName,a.C03 as CodeM,a.C07 as 折扣,a.C02 as 定價,"
            sql &= Ft_IIF_Isnull("c.C02", "''") & " as CodeV,a.C22 as 數量,a.C14 as 服務備註,a.C20 as 明細排序,'' as 摘要內容"
            sql &= " From ((" & strTb010 & " a inner join TBA015 b on a.C01=b.A01)"
            sql &= " left join TBA007 c on a.C04=c.A01)"
            ' a.C24='' keeps only top-level service lines. Rows with C24 set reach tbz through the
            ' PuC160 branch, with C24 as 配組代碼.
            sql &= " Where a.C24='' and a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"
            sql &= " and a.C01<>'" & PuPOS差額項目 & "'"
            If PuC325 = "A" Then
                sql &= " and a.C01<>'" & PuPOS維修用料 & "'"
            End If
            ' When bolTemp and bolPrnAdd are both set, only rows with C21 = 0 are kept. The item
            ' queries apply the same rule on C14.
            If bolTemp Then
                If bolPrnAdd Then
                    sql &= " and a.C21 =0"
                End If
            End If
            If opby_sin_服務分類.Trim <> "" Then
                sql &= " and b.C04 in (" & opby_sin_服務分類 & ")"
            End If
            If opby_snotin_服務分類.Trim <> "" Then
                sql &= " and b.C04 not in (" & opby_snotin_服務分類 & ")"
            End If
            ' C20 is exposed as 明細排序, so tby comes back in the same order key that tbz uses.
            sql &= " order by a.C20"

            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tby)

        End If

        ' The first branch takes top-level items (C17 empty) and drops any row whose C18 contains
        ' pub_服務用料.
        sql = " Select a.C01 as Item,b.C01 as ItemName,a.C04 as ItemM,a.C02 as 數量,a.C03 as 定價,a.C06 as 折扣,"
        sql &= Ft_IIF_Isnull("c.C02", "''") & " as ItemV ,a.C17 as 配組代碼," & Ft_IIF_Isnull("b.C30", "''") & " as Item條碼,a.C13 as 明細排序"
        ' Every UNION ALL branch must produce the same columns in the same order, so 摘要內容 is
        ' emitted as '' when C18 is not used.
        If PuC156 = "A" And formx.Name <> "frmReturnSale" Then sql &= ",a.C18 as 摘要內容" Else sql &= ",'' as 摘要內容"
        sql &= " from ((" & strTb011 & " a inner join TBA011 b on a.C01=b.A01)"
        sql &= " left join TBA007 c on a.C05=c.A01) "
        sql &= " Where a.C17='' and a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"
        sql &= " and a.C18 not like '%" & pub_服務用料 & "%'"

        If bolTemp Then
            If bolPrnAdd Then
                sql &= " and a.C14 =0"
            End If
        End If

        ' Appends rows from the GR companion table (strTb011 & "GR", for example TBB011LGR),
        ' tagged '配組代碼' = 'GR'. This branch is left out for the delete and repair forms.
        If formx.Name <> "frmCustOrderDelete" AndAlso formx.Name <> "frmRepair" Then
        sql &= " union all"
        sql &= " Select a.C01 as Item,b.C01 as ItemName,a.C04 as ItemM,a.C02 as 數量,a.C03 as 定價,a.C06 as 折扣,"
        sql &= Ft_IIF_Isnull("c.C02", "''") & " as ItemV,'GR' as 配組代碼," & Ft_IIF_Isnull("b.C30", "''") & " as Item條碼,a.C13 as 明細排序"
        If PuC156 = "A" And formx.Name <> "frmReturnSale" Then sql &= ",a.C18 as 摘要內容" Else sql &= ",'' as 摘要內容"
        sql &= " from ((" & strTb011 & "GR a inner join TBA011 b on a.C01=b.A01)"
        sql &= " left join TBA007 c on a.C05=c.A01) "
        sql &= " Where a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"

        If bolTemp Then
            If bolPrnAdd Then
                sql &= " and a.C14 =0"
            End If
        End If
        End If

        ' When PuC160 = "A", component rows are added: items with C17 set and services with C24
        ' set. ItemM, 定價 and 折扣 are zeroed so that only the quantity prints.
        If PuC160 = "A" Then
            sql &= " union all "
            sql &= " Select a.C01 as Item,b.C01 as ItemName,0 as ItemM,a.C02 as 數量,0 as 定價,0 as 折扣,"
            sql &= "'' as ItemV,a.C17 as 配組代碼," & Ft_IIF_Isnull("b.C30", "''") & " as Item條碼,a.C13 as 明細排序"
            If PuC156 = "A" And formx.Name <> "frmReturnSale" Then sql &= ",'' as 摘要內容" Else sql &= ",'' as 摘要內容"
            sql &= " from " & strTb011 & " a inner join TBA011 b on a.C01=b.A01"
            sql &= " Where  a.C17<>'' and a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"

            If bolTemp Then
                If bolPrnAdd Then
                    sql &= " and a.C14 =0"
                End If
            End If

            ' strTb010 is empty for frmReturnSale, so this service branch is added only for other
            ' forms.
            If formx.Name <> "frmReturnSale" Then
                sql &= " union all "
                sql &= " Select a.C01 as Item,b.C01 as ItemName,0 as ItemM,a.C22 as 數量,0 as 定價,0 as 折扣,"
                sql &= "'' as ItemV,a.C24 as 配組代碼,'' as Item條碼,a.C20 as 明細排序"
                If PuC156 = "A" And formx.Name <> "frmReturnSale" Then sql &= ",'' as 摘要內容" Else sql &= ",'' as 摘要內容"
                sql &= " from " & strTb010 & " a inner join TBA015 b on a.C01=b.A01"
                sql &= " Where  a.C24<>'' and a.A01='" & strA01 & "' and a.A02='" & strA02 & "'"

                If bolTemp Then
                    If bolPrnAdd Then
                        sql &= " and a.C21=0"
                    End If
                End If
            End If
        End If

        AdoConn1.objCmd.CommandText = sql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbz)
        ' ToTable returns a sorted copy, which interleaves rows from all branches by 明細排序.
        ' Assigning it to the ByRef tbz is what passes that order back to the caller.
        tbz.DefaultView.Sort = "明細排序"
        tbz = tbz.DefaultView.ToTable

    End Sub
End Module
