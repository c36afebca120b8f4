' Loads the two line tables of the record keyed by TxtA01 and ComboA02 into DataGridView1 and
' DataGridView2, then lays out both grids. ShowGrid fills mydt2 from TBB010L and mydt3 from a
' union of TBB011L and TBB011LGR, and resets mydt4 to an empty table with TBB011LGR's columns. All
' three queries share AdoConn1's single command and adapter, so CommandText and SelectCommand are
' set again before each Fill. When a table comes back empty, one default row is added so its grid
' still has a row to edit. Column visibility and formats follow the Pu* option flags, and the
' method ends by refreshing the grid head totals and running a one-time code check.
Imports EzTooL.MLogin

Partial Public Class frmQuotation
    Inherits Form

    Private Sub ShowGrid(Optional bolCopy As Boolean = False)
        Dim i, mWidth As Int16
        Dim SQLStr1 As New System.Text.StringBuilder
        Dim sqlstr As String = ""

        sqlstr = "select "
        sqlstr &= " a.C01,"
        sqlstr &= " a.C02,a.C03,a.C04,"
        sqlstr &= " a.C05,a.C06,a.C13,a.C18"
        sqlstr &= " From TBB011LGR a "
        ' The condition 1=0 matches no rows, so this Fill only gives mydt4 the columns of these
        ' TBB011LGR fields. The Clear on the next line removes any rows left from an earlier call.
        sqlstr &= " where 1=0"
        mydt4.Clear()
        AdoConn1.objCmd.CommandText = sqlstr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt4)

        SQLStr1.Length = 0
        ' Every row gets the literal 'DL' in G1D, which becomes column 0 of DataGridView1. The
        ' placeholder row below also sets it to "DL", so the first column has the same content
        ' whether or not lines exist.
        SQLStr1.AppendLine("select 'DL' as G1D,rtrim(a.C01) as C01,")
        SQLStr1.AppendLine("b.C01 as C01Name,a.C02,a.C03,")
        SQLStr1.AppendLine(" a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04,")
        ' The two-way expression built by Ft_IIF takes d.C02 when d.C27 is empty and d.C27
        ' otherwise. Its result is named C04Name and is the column shown for the C04 code.
        SQLStr1.AppendLine(Ft_IIF("d.C27=''", "d.C02", "d.C27") & " as C04Name,")
        SQLStr1.AppendLine("a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,")
        SQLStr1.AppendLine("a.C14 as G1Flag,b.C02 as DefAmt")
        ' The value from SqlInsert is placed in the select list as column C43 of every row. Later
        ' in this method its header is set to 使用商品.
        SQLStr1.AppendLine("," & SqlInsert(Fun_Days.pub_點選用料, False) & " as C43")
        ' All three joins are LEFT JOINs, so a line whose C01, C15 or C04 has no match in TBA015,
        ' TBA151 or TBA007 is still returned, with null name columns.
        SQLStr1.AppendLine(" from (((TBB010L a left join TBA015 b on a.C01=b.A01) ")
        SQLStr1.AppendLine(" left join TBA151 c on a.C15=c.A01)")
        SQLStr1.AppendLine(" left join TBA007 d on a.C04=d.A01)")
        ' Apostrophes in TxtA01 are doubled so the text stays inside its SQL string literal.
        ' Ordering by A03 keeps lines in their stored sequence, and the grid keeps that order
        ' because sorting is turned off below.
        SQLStr1.AppendLine(" Where a.A01='" & Replace(TxtA01.Text, "'", "''") & "' and a.A02='" & ComboA02.SelectedValue & "' order by a.A03")

        mydt2.Clear()
        AdoConn1.objCmd.CommandText = SQLStr1.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        ' When there are no lines, one blank row is added with discount C07 at 100, quantity C22
        ' at 1 and amounts at 0. The grid then opens with one editable line instead of none.
        If mydt2.Rows.Count <= 0 Then
            Dim myDR As DataRow = mydt2.NewRow
            myDR.Item("G1D") = "DL"
            myDR.Item("G1Flag") = ""
            myDR.Item("C01") = ""
            myDR.Item("C01Name") = ""
            myDR.Item("C02") = 0
            myDR.Item("C03") = 0
            myDR.Item("C07") = 100
            myDR.Item("C09") = ""
            myDR.Item("C10") = ""
            myDR.Item("C15") = ""
            myDR.Item("C15Name") = ""
            myDR.Item("C17") = ""
            myDR.Item("C04") = ""
            myDR.Item("C04Name") = ""
            myDR.Item("C18") = ""
            myDR.Item("C19") = ""
            myDR.Item("C20") = ctime4(0, "")
            myDR.Item("C21") = 0
            myDR.Item("C22") = 1
            myDR.Item("C23") = 0
            myDR.Item("A03") = 0
            myDR.Item("G1Flag") = ""
            myDR.Item("DefAmt") = 0
            myDR.Item("C43") = ""
            mydt2.Rows.Add(myDR)
        End If
        DataGridView1.DataSource = mydt2

        With DataGridView1
            ' Header texts and fw_gridhand are applied only while the grid's Tag is an empty
            ' string.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                .Columns(ColC01).HeaderText = "服務"
                .Columns(ColC01Name).HeaderText = "名稱"
                .Columns(ColC02).HeaderText = "單價"
                .Columns(ColC03).HeaderText = "金額"
                .Columns(ColC07).HeaderText = "折%"
                .Columns(ColC09).HeaderText = "科目"
                .Columns(ColC10).HeaderText = "歸屬卡"
                .Columns(ColC15).HeaderText = "卡/券"
                .Columns(ColC15Name).HeaderText = "出示卡券"
                .Columns(ColC17).HeaderText = "抵扣代號"
                .Columns(ColC04).HeaderText = "服務員"
                .Columns(ColC04Name).HeaderText = "服務員"
                .Columns(ColC22).HeaderText = "數量"
                .Columns(ColFlag).HeaderText = "摘要"
                .Columns(ColC43).HeaderText = "使用商品"
                fw_gridhand(DataGridView1)
            End If
            ' The font of the summary (Flag) column is set again on every call, outside the Tag
            ' check.
            .Columns(ColFlag).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Nine width units are taken from the grid width less 55 pixels. For example, a width
            ' of 955 gives mWidth = 900 / 9 = 100, and the name column then gets RoundS of 300
            ' plus 20.
            mWidth = Int((DataGridView1.Width - 55) / 9)
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC01).Width = 50
            .Columns(ColC01Name).Width = RoundS(mWidth * 3, 0) + 20
            .Columns(ColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC07).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC09).Visible = False
            .Columns(ColC10).Visible = False
            .Columns(ColC15).Visible = False
            .Columns(ColC15Name).Visible = False
            .Columns(ColC17).Visible = False
            .Columns(ColC04).Visible = False
            .Columns(ColC04Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC18).Visible = False
            .Columns(ColC19).Visible = False
            .Columns(ColC20).Visible = False
            .Columns("C21").Visible = False
            .Columns(ColC22).Visible = True
            .Columns(ColC22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC23).Visible = False
            .Columns(ColA03).Visible = False
            .Columns(ColFlag).Width = 50
            .Columns(ColDefAmt).Visible = False
            ' Sorting is turned off on every column so the rows stay in the A03 order from the
            ' query. Price, amount and discount are right-aligned in PubNumericGrid format.
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case ColC02, ColC03, ColC07
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case ColC22
                        ' When PuC700 is "A", quantity shows one decimal place: 1234.5 displays as
                        ' 1,234.5. Otherwise it uses the same PubNumericGrid format as the money
                        ' columns.
                        If PuC700 = "A" Then
                            .Columns(i).DefaultCellStyle.Format = "##,##0.0"
                        Else
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        End If
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
            Next
        End With

        SQLStr1.Length = 0

        ' Both halves of the UNION ALL must list the same columns in the same order, because mydt3
        ' and the ItemCol* indexes depend on that layout. Any column added to one half must also
        ' be added to the other at the same position.
        SQLStr1.AppendLine("select 'DL' as G2D," & Ft_ImageCol() & " as G2Image,rtrim(a.C01) as C01,")
        SQLStr1.AppendLine(" rtrim(b.C01) as C01Name,a.C02,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("x.C01", "''") & " as Unit")
        SQLStr1.AppendLine(",a.C03")
        SQLStr1.AppendLine(",a.C04")
        SQLStr1.AppendLine(",a.C06")
        SQLStr1.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ") as GS1")
        SQLStr1.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ") as GS2")
        SQLStr1.AppendLine(",a.C07,a.C08,a.C10,a.C05,")
        SQLStr1.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,b.C04 as kindid,b.C06 as staffp,")
        SQLStr1.AppendLine("a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,")
        SQLStr1.AppendLine("a.C18 as G2Flag,")
        SQLStr1.AppendLine("rtrim(a.C17) as C17,'' as C17List,")
        ' Missing stock figures from the d and e joins become 0, so each line gets numeric inv,
        ' ord and pur values even when the item has no stock record.
        SQLStr1.AppendLine(Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C03", "0") & " as ord," & Ft_IIF_Isnull("d.C04", "0") & " as pur,")
        SQLStr1.AppendLine("b.C09 as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,")
        SQLStr1.AppendLine("a.C02 as C02Old,")
        SQLStr1.AppendLine("b.C59 as free,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C01", "'0'") & " as uninv,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C03", "'0'") & " as unord,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C04", "'0'") & " as unpur,")

        SQLStr1.AppendLine("a.C19 as DisType,a.C20 as DisCode,a.C21 as DisDelID,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("a.C26", "0") & " as DedPoint")

        SQLStr1.AppendLine(" from ((((((TBB011L a left join TBA011 b on a.C01=b.A01)")
        SQLStr1.AppendLine("left join TBB011LGS a2 on a.A01=a2.A01 and a.A03=a2.A03)")
        SQLStr1.AppendLine("left join TBA105 x on b.C07=x.A01)")
        SQLStr1.AppendLine("left join TBA007 c on a.C05=c.A01)")
        ' When publeB5GS is off, stock is joined by item code only. When it is on, stock is
        ' matched on item code plus the four TBB011LGS fields C03 to C06, so each line gets the
        ' figures for its own GS1/GS2 entry.
        If Not publeB5GS Then
            SQLStr1.AppendLine("left join " & Ft_TBB5_A01C01(dx_house, False) & " d on a.C01=d.A01)")
            SQLStr1.AppendLine("left join " & Ft_TBB5NotWh_Sum(dx_house, False) & " e on a.C01=e.A01)")
        Else
            SQLStr1.AppendLine("left join " & Ft_TBB5_A01C01_GS(dx_house) & " d on a2.C01=d.A01 and a2.C03=d.A04 and a2.C04=d.A05 and a2.C05=d.A06 and a2.C06=d.A07)")
            SQLStr1.AppendLine("left join " & Ft_TBB5NotWh_Sum_GS(dx_house) & " e on a2.C01=e.A01 and a2.C03=e.A04 and a2.C04=e.A05 and a2.C05=e.A06 and a2.C06=e.A07)")
        End If
        SQLStr1.AppendLine(" where a.A01='" & Replace(TxtA01.Text, "'", "''") & "'")
        SQLStr1.AppendLine(" and a.A02='" & ComboA02.SelectedValue & "'")
        ' This first half takes only TBB011L lines whose C17 is empty or null. Lines with a C17
        ' value come from TBB011LGR in the second half instead.
        SQLStr1.AppendLine(" and " & Ft_IIF_Isnull("a.C17", "''") & "=''")

        SQLStr1.AppendLine("union all")
        SQLStr1.AppendLine("select 'DL' as G2D," & Ft_ImageCol() & " as G2Image,rtrim(a.C01) as C01,")
        SQLStr1.AppendLine("rtrim(b.C01) as C01Name,a.C02,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("x.C01", "''") & " as Unit")
        SQLStr1.AppendLine(",a.C03")
        SQLStr1.AppendLine(",a.C04")
        SQLStr1.AppendLine(",a.C06")
        ' In this half, GS1 and GS2 are empty literals and C17 is the fixed text 組合品 rather than
        ' the stored code. No TBB011LGS join is used here.
        SQLStr1.AppendLine(",'' as GS1")
        SQLStr1.AppendLine(",'' as GS2")
        SQLStr1.AppendLine(",a.C07,a.C08,a.C10,a.C05,")
        SQLStr1.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,b.C04 as kindid,b.C06 as staffp,")
        SQLStr1.AppendLine("a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,")
        SQLStr1.AppendLine("a.C18 as G2Flag,")
        SQLStr1.AppendLine("'組合品' as C17,'' as C17List,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C03", "0") & " as ord," & Ft_IIF_Isnull("d.C04", "0") & " as pur,")

        SQLStr1.AppendLine("b.C09 as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,")
        SQLStr1.AppendLine("a.C02 as C02Old,")
        SQLStr1.AppendLine("b.C59 as free,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C01", "'0'") & " as uninv,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C03", "'0'") & " as unord,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("e.C04", "'0'") & " as unpur,")

        SQLStr1.AppendLine("a.C19 as DisType,a.C20 as DisCode,a.C21 as DisDelID,")
        SQLStr1.AppendLine(Ft_IIF_Isnull("a.C26", "0") & " as DedPoint")

        SQLStr1.AppendLine(" from (((((TBB011LGR a left join TBA011 b on a.C01=b.A01)")
        SQLStr1.AppendLine("left join TBA105 x on b.C07=x.A01)")
        SQLStr1.AppendLine("left join TBA007 c on a.C05=c.A01)")
        ' This half passes True to the stock helpers and always uses the item-code-only joins,
        ' whatever publeB5GS is set to.
        SQLStr1.AppendLine("left join " & Ft_TBB5_A01C01(dx_house, True) & " d on a.C01=d.A01)")
        SQLStr1.AppendLine("left join " & Ft_TBB5NotWh_Sum(dx_house, True) & " e on a.C01=e.A01)")

        SQLStr1.AppendLine(" where a.A01='" & Replace(TxtA01.Text, "'", "''") & "'")
        SQLStr1.AppendLine(" and a.A02='" & ComboA02.SelectedValue & "'")
        SQLStr1.AppendLine(" and " & Ft_IIF_Isnull("a.C17", "''") & "<>''")
        ' ORDER BY gets a number, which the database reads as a position in the select list. It
        ' therefore sorts the combined result of both halves, not just the second one.
        SQLStr1.AppendLine(" order by " & ItemColA03.ToString)

        mydt3.Clear()
        AdoConn1.objCmd.CommandText = SQLStr1.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)

        If PuC771 = "A" Then
            ' Label37 is shown only when PuC771 is "A" and at least one loaded line has "Y" in
            ' free after trimming. It is checked before any placeholder row is added, and that row
            ' leaves free unset in any case.
            Label37.Visible = mydt3.AsEnumerable().Where(Function(x) x("free").ToString.Trim = "Y").Count > 0
        Else
            Label37.Visible = False
        End If

        ' As with mydt2, an empty result gets one default row: quantity 0, discount C06 at 100,
        ' stock figures at 0. Columns not set here, such as free, DisType and DedPoint, stay
        ' DBNull.
        If mydt3.Rows.Count <= 0 Then
            Dim myDR As DataRow = mydt3.NewRow
            myDR.Item("G2D") = "DL"
            myDR.Item("G2Flag") = ""
            myDR.Item("G2Image") = Nothing
            myDR.Item("C01") = ""
            myDR.Item("C01Name") = ""
            myDR.Item("C02") = 0
            myDR.Item("Unit") = ""
            myDR.Item("C03") = 0
            myDR.Item("C04") = 0
            myDR.Item("C06") = 100
            myDR.Item("GS1") = ""
            myDR.Item("GS2") = ""
            myDR.Item("C07") = ""
            myDR.Item("C08") = ""
            myDR.Item("C10") = ""
            myDR.Item("C05") = ""
            myDR.Item("C05Name") = ""
            myDR.Item("kindid") = ""
            myDR.Item("staffp") = 0
            myDR.Item("C11") = ""
            myDR.Item("C12") = ""
            myDR.Item("C13") = ctime4(0, "")
            myDR.Item("C14") = 0
            myDR.Item("C15") = 0
            myDR.Item("C16") = 0
            myDR.Item("A03") = 0
            myDR.Item("C17") = ""
            myDR.Item("C17List") = ""
            myDR.Item("inv") = 0
            myDR.Item("ord") = 0
            myDR.Item("pur") = 0
            myDR.Item("DefAmt") = 0
            myDR.Item("C19") = ""
            myDR.Item("C20") = ""
            myDR.Item("C21") = ""
            myDR.Item("C22") = ""
            myDR.Item("C23") = ""
            myDR.Item("C24") = 0
            myDR.Item("C25") = 0

            mydt3.Rows.Add(myDR)
        End If
        DataGridView2.DataSource = mydt3

        With DataGridView2
            ' Setting Tag to "1" means the header texts below are applied only on the first call
            ' for this grid.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(ItemColDL).HeaderText = "+"
                .Columns(ItemColImage).HeaderText = fw("商品")
                .Columns(ItemColC01).HeaderText = fw("代碼")
                .Columns(ItemColC01Name).HeaderText = fw("名稱")
                .Columns(ItemColC02).HeaderText = fw("數量")
                .Columns(ItemColUnit).HeaderText = fw("單位")
                .Columns(ItemColC03).HeaderText = fw("單價")
                .Columns(ItemColC04).HeaderText = fw("金額")
                .Columns(ItemColC06).HeaderText = fw("折%")
                ' Column 9 is handled by position. Its header 批號 and its visibility, controlled by
                ' PuC841, both depend on the select list keeping the column there.
                .Columns(9).HeaderText = "批號"
                .Columns(ItemCol有效日).HeaderText = pub_有效日
                .Columns(ItemColC07).HeaderText = fw("科目")
                .Columns(ItemColC08).HeaderText = fw("歸屬卡")
                .Columns(ItemColC10).HeaderText = fw("卡/券代號")
                .Columns(ItemColC05).HeaderText = fw("販售員")
                .Columns(ItemColC05Name).HeaderText = fw("服務員")
                .Columns(ItemColkindid).HeaderText = fw("商品分類")
                .Columns(ItemColstaffp).HeaderText = fw("員工價")
                .Columns(ItemColFlag).HeaderText = fw("摘要")
                .Columns(ItemColC17).HeaderText = "組合品"
                .Columns(ItemColC17List).HeaderText = "明細"
            End If
            ' As in the first grid, the font of the summary column is reapplied on every call.
            .Columns(ItemColFlag).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' This grid uses seven width units. A width of 755 gives mWidth = 700 / 7 = 100, and
            ' the name column gets RoundS of 200 plus 40.
            mWidth = Int((DataGridView2.Width - 55) / 7)
            .RowHeadersWidth = 25
            .Columns(ItemColDL).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColImage).Visible = False
            .Columns(ItemColC01).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC01Name).Width = RoundS(mWidth * 2, 0) + 40
            .Columns(ItemColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColUnit).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC04).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC07).Visible = False
            .Columns(ItemColC08).Visible = False
            .Columns(ItemColC10).Visible = False
            .Columns(ItemColkindid).Visible = False
            .Columns(ItemColstaffp).Visible = False
            .Columns(ItemColC05).Visible = False
            .Columns(ItemColC05Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC11).Visible = False
            .Columns(ItemColC12).Visible = False
            .Columns(ItemColC13).Visible = False
            .Columns("C14").Visible = False
            .Columns("C15").Visible = False
            .Columns(ItemColC16).Visible = False
            .Columns(ItemColFlag).Width = 50
            .Columns(ItemColC17List).Visible = False
            .Columns(ItemColINV).Visible = False
            .Columns(ItemColOrd).Visible = False
            .Columns(ItemColPur).Visible = False
            .Columns(ItemColDefAmt).Visible = False
            .Columns(ItemColC19).Visible = False
            .Columns(ItemColC20).Visible = False
            .Columns(ItemColC21).Visible = False
            .Columns(ItemColC22).Visible = False
            .Columns(ItemColC23).Visible = False
            .Columns(ItemColC24).Visible = False
            .Columns(ItemColC25).Visible = False
            .Columns(ItemColA03).Visible = False

            ' Option flags decide what is visible. PuC703 "A" shows the C17 column, PuC101 "B"
            ' hides the unit column, PuC841 "A" shows column 9, and PuC842 "A" shows ItemCol有效日.
            If PuC703 = "A" Then
                .Columns(ItemColC17).Visible = True
            Else
                .Columns(ItemColC17).Visible = False
            End If
            If PuC101 = "B" Then
                .Columns(ItemColUnit).Visible = False
            End If
            If PuC841 = "A" Then
                .Columns(9).Visible = True
            Else
                .Columns(9).Visible = False
            End If
            If PuC842 = "A" Then
                .Columns(ItemCol有效日).Visible = True
            Else
                .Columns(ItemCol有效日).Visible = False
            End If
            .Columns(ItemColC02Old).Visible = False
            .Columns(ItemColfree).Visible = False
            .Columns(ItemColDisType).Visible = False
            .Columns(ItemColDisCode).Visible = False
            .Columns(ItemColDisDelID).Visible = False
            .Columns(ItemColDedPoint).Visible = False
            .Columns(ItemColunINV).Visible = False
            .Columns(ItemColunOrd).Visible = False
            .Columns(ItemColunPur).Visible = False

            ' Quantity, price, amount and discount use PubNumericGrid format and are centred here,
            ' while the first grid right-aligns its numbers.
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
            If PubItemImageShow Then '顯示商品圖片
                .Columns(ItemColImage).Visible = True
                .Columns(ItemColImage).Width = 60
                ' load_pic_x is reset to 0 before grid_load_pic is called. The grid, mydt3, the
                ' image column, the number 15 and the key column C01 are then passed in.
                load_pic_x = 0
                grid_load_pic(DataGridView2, mydt3, ItemColImage, 15, "C01")
            End If
        End With

        If Not Ck_C22 Then
            '商品編號一致性檢查(服務)
            Dim mResult As String = ""
            ' Ck_C22 becomes True only when TBB010_C22 returns True and sets mResult to exactly
            ' "OK". Until then the check on mydt2 runs again on every call.
            If TBB010_C22(mydt2, mResult, AdoConn1) AndAlso mResult = "OK" Then Ck_C22 = True
        End If
        ' Head totals are refreshed for both grids from their code, name and quantity columns.
        ' Only the second call, for the item grid, passes True as the third argument.
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)

    End Sub
End Class
