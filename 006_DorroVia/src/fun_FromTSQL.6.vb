' Builds SQL text fragments chosen by form name. fun_FormColHand returns the select list for a
' form's grid: usually "distinct a.*" when leQuest is False, or a narrower display list with
' status columns turned into text labels when it is True. fun_Frm_Like_SQL writes into refcnStr an
' "And( ... or ... )" group of LIKE tests on many columns, for the same search text. Both
' functions lower-case the form name and compare it with lower-cased literals, so matching ignores
' case, and an unlisted form yields an empty string. The fragments use table aliases such as a, b,
' c, e, f, h, i and x, so the query they are placed into must define every alias a chosen branch
' names.
Partial Module fun_FromTSQL


    '依frmName組主要顯示用sql
    Public Function fun_FormColHand(cFormName As String, leQuest As Boolean)
        ' Stays empty when cFormName matches no Case, so an unknown form gets an empty column list
        ' rather than an error.
        Dim TSQL As String = ""
        ' cFormName must not be Nothing, since ToLower is called on it directly; each Case literal
        ' is lower-cased too, so "FRMPURCHASE0" and "frmPurchase0" pick the same branch.
        Select Case cFormName.ToLower
            Case "frmPurchase0".ToLower, "frmPurchaseQuest0".ToLower
                ' leQuest False asks for every column of alias a; leQuest True asks for the
                ' smaller list shown in the query grid.
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    ' Pulls the staff name from alias f and C09 from alias e, so the caller's
                    ' query must join both when leQuest is True for these two forms.
                    TSQL = "distinct a.A01,a.C01,f.C02 as staffname,a.C07 as C07,a.A02,e.C01 as C09,a.C05,"
                    ' The flag becomes readable text: a row whose C12 is 'Y' shows '未通知' (not
                    ' notified), and any other value shows '已通知' (notified); the result is named
                    ' C12 so grid columns keep their key.
                    TSQL &= Ft_IIF("a.C12='Y'", "'未通知'", "'已通知'") & " as C12,a.C11,"
                    ' A row with C06='Y' shows '不再進貨' (no longer restocked), and other rows show
                    ' an empty string; this is the last item in the list, so it has no trailing
                    ' comma.
                    TSQL &= Ft_IIF("a.C06='Y'", "'不再進貨'", "''") & " as C06"
                End If
            Case "frmPurchase".ToLower, "frmPurchase3".ToLower, "frmPurchaseQuest".ToLower, "frmPurchaseEn".ToLower, "frmPurchaseQuestEn".ToLower, "frmItemList".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,b.C02,a.C07 as C07,a.A02,a.C05,"
                    TSQL &= Ft_IIF("a.C12='Y'", "'未通知'", "'已通知'") & " as C12,a.C11,"
                    ' Same labels as the branch above, but the name comes from b.C02 and the list
                    ' also ends with a.C21; e must still be joined for C09.
                    TSQL &= Ft_IIF("a.C06='Y'", "'不再進貨'", "''") & " as C06,e.C01 as C09,a.C21"
                End If
            Case "frmPurchase1".ToLower, "frmPurchaseQuest1".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    ' C05 'A' shows '請款單' (payment request), and every other value shows '零用金申請單'
                    ' (petty cash request).
                    TSQL = "distinct a.A01,a.C01,a.C03," & Ft_IIF("a.C05='A'", "'請款單'", "'零用金申請單'") & " as C05"
                End If
            Case "frmPayment".ToLower, "frmPaymentQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,a.C03"
                End If
            Case "frmOtherDS1".ToLower, "frmOtherDSQuest1".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,a.C03"
                End If
            Case "frmPettycash".ToLower, "frmPettycashQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,a.C03"
                End If
            Case "frmTransferRequisition".ToLower, "frmTransferRequisitionQuest".ToLower '調撥申請單
                If Not leQuest Then
                    ' Unlike most branches, this one has no "distinct" and no alias prefix, so
                    ' every column of every joined table is returned.
                    TSQL = "*"
                Else
                    TSQL = "a.A01,a.C01,b.C02,c.C01,d.C01,a.C05"
                End If
            Case "frmTransferMaster".ToLower, "frmTransferMasterQuest".ToLower, "frmTransferMaster1".ToLower, "frmTransferMasterQuest1".ToLower '調撥作業
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    ' Same columns as the transfer requisition list, but with distinct added; b, c
                    ' and d must be joined.
                    TSQL = "distinct a.A01,a.C01,b.C02,c.C01,d.C01,a.C05"
                End If
            Case "frmQuotation".ToLower, "frmQuotationQuest".ToLower, "frmQuotationEn".ToLower, "frmQuotationQuestEn".ToLower
                If Not leQuest Then
                    ' For quotations, even the non-search list is a fixed set of columns, with
                    ' a.C53 output under the name C01.
                    TSQL = "distinct a.A01,a.A02,a.C53 as C01,a.C01,a.C02,a.C15,a.C04,a.C05"
                Else
                    TSQL = "distinct a.A01,a.A02,a.C53 as C01,b.C02,"
                    TSQL &= Ft_IIF_Isnull("a.C46", "0") & " as C46,"
                    ' pay is C15 minus C46, with nulls replaced by 0 through Ft_IIF_Isnull; for
                    ' example, C15=1000 and C46=300 give pay=700.
                    TSQL &= Ft_IIF_Isnull("a.c15-a.c46", "0") & " as pay,"
                    TSQL &= "a.C15,"
                    TSQL &= "a.C49 as name,a.C50,a.C03,"
                    ' Nested choices map C45 as follows: '0' gives '報價中' (quoting), '1' gives
                    ' '已轉訂單' (turned into an order), '5' gives '報價失效' (expired), and any other
                    ' value, e.g. '3', falls through to '已出貨' (shipped).
                    TSQL &= Ft_IIF("a.c45='0'", "'報價中'", Ft_IIF("a.C45='1'", "'已轉訂單'", Ft_IIF("a.C45='5'", "'報價失效'", "'已出貨'"))) & " as C45,"
                    ' C76 'Y' shows '未通知' (not notified), and other values show '已通知'; h supplies
                    ' the hw column.
                    TSQL &= Ft_IIF("a.C76='Y'", "'未通知'", "'已通知'") & " as C76,a.C75,a.C04,a.C05,h.C01 as hw"
                End If
            Case "frmItemReturn".ToLower, "frmItemReturnQuest".ToLower
                If Not leQuest Then
                    TSQL = "a.*"
                Else
                    TSQL = "a.A01,a.C01,b.C02,a.C03,a.A02"
                    ' Alias x must be joined for the location column named 據點.
                    TSQL &= ",x.C01 as 據點"
                End If
            '------維修(MaterialReturn)------
            Case "frmMaterialReturn".ToLower, "frmMaterialReturnQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,"
                    ' The custom labels in PuC722, PuC723 and PuC724 are used only when all three
                    ' are non-empty; if even one is blank, e.g. PuC723="", all three fall back to
                    ' the built-in '報廢' (scrap), '消耗' (consume) and '其他用途' (other use).
                    If PuC722 = "" Or PuC723 = "" Or PuC724 = "" Then
                        TSQL &= Ft_IIF("a.C08='1'", "'報廢'", Ft_IIF("a.C08='2'", "'消耗'", "'其他用途'")) & " as C08,"
                    Else
                        ' The custom text is placed between single quotes as a SQL literal, so C08
                        ' '1', '2' and anything else map to PuC722, PuC723 and PuC724
                        ' respectively.
                        TSQL &= Ft_IIF("a.C08='1'", "'" & PuC722 & "'", Ft_IIF("a.C08='2'", "'" & PuC723 & "'", "'" & PuC724 & "'")) & " as C08,"
                    End If
                    TSQL &= " a.C03,a.A02 "
                    TSQL &= ",x.C01 as 據點,a.C07 as 備註"
                End If

            '------領料單------
            Case "frmMaterialOut".ToLower, "frmMaterialOutQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,"
                    ' The material-out form reads PuC719 to PuC721, not the PuC722 to PuC724 used
                    ' for material return, with the same all-three-or-fallback rule.
                    If PuC719 = "" Or PuC720 = "" Or PuC721 = "" Then
                        TSQL &= Ft_IIF("a.C08='1'", "'報廢'", Ft_IIF("a.C08='2'", "'消耗'", "'其他用途'")) & " as C08,"
                    Else
                        TSQL &= Ft_IIF("a.C08='1'", "'" & PuC719 & "'", Ft_IIF("a.C08='2'", "'" & PuC720 & "'", "'" & PuC721 & "'")) & " as C08,"
                    End If
                    TSQL &= "a.C03,a.A02,a.C10"
                    TSQL &= ",x.C01 as 據點,a.C07 as 備註"
                End If

            '------BOM領料單------
            Case "frmBOMMaterialOut".ToLower, "frmBOMMaterialOutQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,"
                    ' The BOM material-out branch shares the PuC719 to PuC721 labels with the
                    ' plain material-out branch, so changing those settings affects both lists.
                    If PuC719 = "" Or PuC720 = "" Or PuC721 = "" Then
                        TSQL &= Ft_IIF("a.C08='1'", "'報廢'", Ft_IIF("a.C08='2'", "'消耗'", "'其他用途'")) & " as C08,"
                    Else
                        TSQL &= Ft_IIF("a.C08='1'", "'" & PuC719 & "'", Ft_IIF("a.C08='2'", "'" & PuC720 & "'", "'" & PuC721 & "'")) & " as C08,"
                    End If
                    ' The employee name comes from c.C02, so alias c must be joined; this branch
                    ' has no x location column.
                    TSQL &= "a.C03,a.A02,a.C10,c.C02 as empName,a.C07"
                End If
            '------庫存異動------
            Case "frmInvtryChange".ToLower, "frmInvtryChangeQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,a.C18,b.C02,a.C10,a.A02,a.C04"
                    TSQL &= ",x.C01 as 據點"
                End If

            Case "frmReturnSale".ToLower, "frmReturnSaleQuest".ToLower
                If Not leQuest Then
                    ' Even with leQuest False, this returns only A01, A02 and C01, not all
                    ' columns.
                    TSQL = "distinct a.A01,a.A02,a.C01"
                Else
                    TSQL = "distinct a.A01,a.A02,a.C01,b.C02,a.C15,c.C02 as name,c.C08,a.C03,h.C01 as hw"
                End If

            Case "frmCustOrder".ToLower, "frmCustOrderQuest".ToLower, "frmCustOrderDelete".ToLower, "frmCustOrderQuestDelete".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.A01,a.A02,a.C01,a.C02,a.C15,a.C04,a.C05,a.C68"
                Else
                    TSQL = "distinct a.A01,a.A02,a.C01,b.C02,"
                    TSQL &= Ft_IIF_Isnull("a.C46", "0") & " as C46,"
                    TSQL &= Ft_IIF_Isnull("a.c15-a.c46", "0") & " as pay,"
                    TSQL &= "a.C15,"
                    TSQL &= "a.C49 as name,a.C50,a.C03,"
                    ' Only C45='3' counts as shipped ('已出貨'); every other status, including values
                    ' not listed here, shows '待出貨' (awaiting shipment).
                    TSQL &= Ft_IIF("a.c45='3'", "'已出貨'", "'待出貨'") & " as C45,a.C68,a.C04,a.C05,h.C01 as hw"

                End If
            Case "frmRepair".ToLower, "frmRepairQuest".ToLower, "frmRepairDelete".ToLower, "frmRepairQuestDelete".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.A01,a.A02,a.C01,a.C02,a.C15,a.C04,a.C05,a.C68"
                Else
                    TSQL = "distinct a.A01,a.A02,a.C01,b.C02,"
                    TSQL &= Ft_IIF_Isnull("a.C46", "0") & " as C46,"
                    TSQL &= Ft_IIF_Isnull("a.c15-a.c46", "0") & " as pay,"
                    TSQL &= "a.C15,"
                    TSQL &= "a.C49 as name,a.C50,a.C03,"
                    ' Only C45='Z' shows '維修完工' (repair finished); every other value shows '維修單'
                    ' (repair order).
                    TSQL &= Ft_IIF("a.c45='Z'", "'維修完工'", "'維修單'") & " as C45,a.C68,a.C04,a.C05,h.C01 as hw"
                End If
            Case "frmLease".ToLower, "frmLeaseQuest".ToLower, "frmLeaseDelete".ToLower, "frmLeaseQuestDelete".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.A01,a.A02,a.C01,a.C02,a.C15,a.C04,a.C05,a.C68"
                Else
                    TSQL = "distinct a.A01,a.A02,a.C01,b.C02,"
                    TSQL &= Ft_IIF_Isnull("a.C46", "0") & " as C46,"
                    TSQL &= Ft_IIF_Isnull("a.c15-a.c46", "0") & " as pay,"
                    TSQL &= "a.C15,"
                    TSQL &= "a.C49 as name,a.C50,a.C03,"
                    ' C45 '1' shows '未出貨' (not shipped), 'Z' shows '已出貨' (shipped), and any other
                    ' value shows '已歸還' (returned).
                    TSQL &= Ft_IIF("a.C45='1'", "'未出貨'", Ft_IIF("a.C45='Z'", "'已出貨'", "'已歸還'")) & " as C45"
                    TSQL &= ",a.C68,a.C04,a.C05,h.C01 as hw"
                End If
            Case "frmDailySale".ToLower, "frmDailySaleQuest".ToLower


                If Not leQuest Then
                    ' When PubDBType is "ACCESS" the list has no row cap, and any other database
                    ' type gets "Top 1000" after distinct; both leQuest branches build the same
                    ' text.
                    If PubDBType = "ACCESS" Then
                        TSQL = "distinct a.A01,a.A02,a.C01,b.C02,a.C15,c.C02 as name,i.C01 as C08,a.C03,a.C04,a.C05,h.C01 as hw"
                    Else
                        ' Top is placed after distinct because the DISTINCT TOP order is the one
                        ' SQL Server syntax accepts; the limit applies after duplicates are
                        ' removed.
                        TSQL = "distinct  Top 1000  a.A01,a.A02,a.C01,b.C02,a.C15,c.C02 as name,i.C01 as C08,a.C03,a.C04,a.C05,h.C01 as hw"
                    End If

                Else
                    If PubDBType = "ACCESS" Then
                        TSQL = "distinct a.A01,a.A02,a.C01,b.C02,a.C15,c.C02 as name,i.C01 as C08,a.C03,a.C04,a.C05,h.C01 as hw"
                    Else
                        TSQL = "distinct  Top 1000  a.A01,a.A02,a.C01,b.C02,a.C15,c.C02 as name,i.C01 as C08,a.C03,a.C04,a.C05,h.C01 as hw"
                    End If

                End If

            Case "frmItemReceived".ToLower, "frmItemReceived2".ToLower, "frmItemReceivedQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    ' a.C04, a.C12 and a.C13 are combined with + into one column named C04;
                    ' whether that adds or joins text depends on the column types.
                    TSQL = "distinct a.A01,a.C01,b.C02,a.C04 +a.C12+a.C13 as C04,a.A02,a.C09,"
                    TSQL &= Ft_IIF("a.C22='Y'", "'未通知'", "'已通知'") & " as C22,a.C21"
                    TSQL &= ",x.C01 as 據點"
                End If

            Case "frmBOMItemReceived".ToLower, "frmBOMItemReceivedQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    TSQL = "distinct a.A01,a.C01,b.C02,a.C04 +a.C12+a.C13 as C04,a.A02,a.C09,"
                    ' Same labels as the item-received branch, but with no x location column, so
                    ' this form's query need not join x.
                    TSQL &= Ft_IIF("a.C22='Y'", "'未通知'", "'已通知'") & " as C22,a.C21"
                End If
            Case "frmBOM".ToLower, "frmBOMQuest".ToLower
                If Not leQuest Then
                    TSQL = "distinct a.*"
                Else
                    ' Aliases e and f supply C09N and C32N, so both must be joined when leQuest is
                    ' True.
                    TSQL = "distinct a.A01,a.A02,a.C01,a.C05,a.C06,e.C01 as C09N,f.C01 as C32N"
                End If
        End Select
        ' An unmatched form returns the empty string set at the top.
        Return TSQL
    End Function

    '依frmname設定like 搜尋的sql值，在work_sql_ccsb沒寫到的地方起請勿使用此FUNC
    Public Function fun_Frm_Like_SQL(cFormName As String, sdata As String, ByRef refcnStr As String) As Boolean
        ' Holds the growing condition text, which is copied into refcnStr only at the end.
        Dim TSQL As String = ""
        ' Clearing refcnStr first means an unlisted form, such as frmRepairDelete, leaves it empty
        ' instead of keeping the caller's previous value.
        refcnStr = ""
        Select Case cFormName.ToLower
            Case "frmQuotation".ToLower, "frmQuotationQuest".ToLower

                ' The first call gets "And(" so the group opens with AND and a bracket; later
                ' calls use "or", so a row matches when sdata is found in any listed column.
                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                ' Columns from aliases c, d, e, f and g are searched too, so the caller's query
                ' must join all of them, or the LIKE text names unknown aliases.
                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)

                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                ' The closing bracket is appended after the last LIKE call to pair with "And("; if
                ' a column is added after this line, the bracket must move with it.
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"
            ' The English quotation forms search exactly the same columns as the quotation forms
            ' above.
            Case "frmQuotationEn".ToLower, "frmQuotationQuestEn".ToLower

                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)

                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"
            ' Customer orders search the quotation columns plus c.C20 and c.C40.
            Case "frmCustOrder".ToLower, "frmCustOrderQuest".ToLower
                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)
                TSQL &= Ft_Like("or", "c.C20", sdata)
                TSQL &= Ft_Like("or", "c.C40", sdata)
                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"
            ' The delete variants of customer orders search the same columns as customer orders.
            Case "frmCustOrderQuestDelete".ToLower, "frmCustOrderDelete".ToLower
                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)
                TSQL &= Ft_Like("or", "c.C20", sdata)
                TSQL &= Ft_Like("or", "c.C40", sdata)
                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"

            ' Repair forms search the same column set as customer orders; only the non-delete
            ' repair forms are matched here.
            Case "frmRepair".ToLower, "frmRepairQuest".ToLower
                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)
                TSQL &= Ft_Like("or", "c.C20", sdata)
                TSQL &= Ft_Like("or", "c.C40", sdata)
                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"
            ' Lease forms also use the customer-order column set; the delete variants are not
            ' matched, so they get an empty fragment.
            Case "frmLease".ToLower, "frmLeaseQuest".ToLower
                TSQL = Ft_Like("And(", "a.C37", sdata)
                TSQL &= Ft_Like("or", "a.C39", sdata)
                TSQL &= Ft_Like("or", "a.C40", sdata)
                TSQL &= Ft_Like("or", "a.C41", sdata)
                TSQL &= Ft_Like("or", "a.C49", sdata)
                TSQL &= Ft_Like("or", "a.C50", sdata)
                TSQL &= Ft_Like("or", "a.C51", sdata)
                TSQL &= Ft_Like("or", "a.A01", sdata)
                TSQL &= Ft_Like("or", "a.C03", sdata)
                TSQL &= Ft_Like("or", "a.C60", sdata)

                TSQL &= Ft_Like("or", "c.C02", sdata)
                TSQL &= Ft_Like("or", "c.C07", sdata)
                TSQL &= Ft_Like("or", "c.C08", sdata)
                TSQL &= Ft_Like("or", "c.C09", sdata)

                TSQL &= Ft_Like("or", "c.C14", sdata)
                TSQL &= Ft_Like("or", "c.C43", sdata)
                TSQL &= Ft_Like("or", "c.C44", sdata)
                TSQL &= Ft_Like("or", "c.A01", sdata)
                TSQL &= Ft_Like("or", "c.C17", sdata)
                TSQL &= Ft_Like("or", "c.C20", sdata)
                TSQL &= Ft_Like("or", "c.C40", sdata)
                TSQL &= Ft_Like("or", "d.C01", sdata)
                TSQL &= Ft_Like("or", "e.C01", sdata)
                TSQL &= Ft_Like("or", "f.C01", sdata)
                TSQL &= Ft_Like("or", "g.C01", sdata) & ")"
        End Select
        ' The result is handed back through refcnStr and may be empty for unlisted forms.
        refcnStr = TSQL
        ' Returns True on every path, so the return value does not tell callers whether the form
        ' was matched; an empty refcnStr does.
        Return True
    End Function


End Module
