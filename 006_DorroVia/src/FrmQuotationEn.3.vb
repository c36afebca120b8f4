' Puts the quotation form into edit mode and loads its two line-item grids. UnLocks recolours and
' unlocks the header fields, picks which control takes focus, and sets which grid columns stay
' read-only. ShowGrid reads the service lines of TBB010Q into mydt2 and the product lines of
' TBB011Q into mydt3, binds them to DataGridView1 and DataGridView2, and formats their columns.
' Both methods read form-level state: myDataFlag, the Pu* option codes and the shared AdoConn1.
' The column indexes used in UnLocks follow the select lists in ShowGrid, so both grids must
' already be bound and hold that many columns, or the index lookups throw.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class frmQuotationEn
    Inherits Form

    ''' <summary>
    ''' Applies the edit-mode state in one pass: colours, ReadOnly and Enabled flags, visibility of
    ''' optional links, and grid column locks. It also clears lblLate and the e-mail link.
    ''' </summary>
    Private Sub UnLocks()
        lblLate.Text = ""
        ''解鎖
        TxtC04Card.BackColor = UnLockColor
        ' With PuC705 "A", the card panel is hidden and focus goes straight to TxtC53. With any
        ' other value the panel is shown and the link label takes focus. For a value other than B,
        ' C or D, the label keeps whatever text it already had.
        If PuC705 = "A" Then
            panC705.Visible = False
            lKC705C.Visible = False
            TxtC53.Focus()
        Else
            Select Case PuC705
                Case "B"
                    lKC705C.Text = fw("條碼卡(F3)")
                Case "C"
                    lKC705C.Text = fw("晶片卡(F3)")
                Case "D"
                    lKC705C.Text = fw("感應卡(F3)")
            End Select
            panC705.Visible = True
            lKC705C.Visible = True
            lKC705C.Focus()
        End If

        If myDataFlag = 1 Then
            ComboA02.BackColor = UnLockColor
            ComboA02.TabStop = True
            ComboA02.Enabled = True
            ComboC45S.Visible = False
            LabeC45S.Visible = False
        End If
        TxtC53.BackColor = SelectColor
        TxtC53.TabStop = True
        TxtC53.ReadOnly = False '可用消費卡號
        TxtC03.BackColor = UnLockColor '施作城市
        txtPS.BackColor = UnLockColor '施作區域
        txtPS1.BackColor = UnLockColor '施作郵號
        TxtC04.BackColor = SelectColor '負責業務
        TxtC05.BackColor = UnLockColor '目前負責店店
        ComboC05.BackColor = UnLockColor '目前負責店店
        TxtC12.BackColor = SelectColor '客戶來源
        TxtC25.BackColor = SelectColor '結算方式
        TxtC26.BackColor = UnLockColor '優惠代號
        TxtC35.BackColor = UnLockColor '折價1抵用項目
        TxtC36.BackColor = UnLockColor '折價1抵用卡號
        TxtC37.BackColor = UnLockColor '折價1金額
        TxtC38.BackColor = UnLockColor '折價2代碼
        TxtC39.BackColor = UnLockColor '折價2扣卡號
        TxtC40.BackColor = UnLockColor '折價2金額
        TxtC41.BackColor = UnLockColor '折價3扣卡號
        txtC42.BackColor = UnLockColor '折價3金額
        ComboC45S.BackColor = UnLockColor '台數
        txtC46.BackColor = UnLockColor '次數
        TxtC49.BackColor = UnLockColor '優惠代號
        TxtC50.BackColor = UnLockColor '折價1抵用項目
        TxtC51.BackColor = UnLockColor '折價1抵用卡號
        txtC66.BackColor = UnLockColor '折價1金額
        ComboC52.BackColor = UnLockColor '台數
        TxtC55.BackColor = UnLockColor '折價2扣卡號
        TxtC56.BackColor = UnLockColor '折價2金額
        TxtC57.BackColor = UnLockColor '折價3扣卡號
        TxtC58.BackColor = UnLockColor '折價3金額
        TxtC59.BackColor = SelectColor '付款金額
        TxtC60.BackColor = UnLockColor
        ComboC63.BackColor = UnLockColor
        TxtC77.BackColor = UnLockColor
        TxtC78.BackColor = SelectColor
        TxtC79.BackColor = UnLockColor
        ' Txttax2 becomes editable only when PuC21 is "B". Otherwise its current ReadOnly state
        ' and colour are left as they are.
        If PuC21 = "B" Then Txttax2.ReadOnly = False : Txttax2.BackColor = SelectColor
        ' Decides which tax control shows. PuC19 "A" with PuC21 "A" shows the label, PuC19 "A"
        ' with any other PuC21 shows the link, and any other PuC19 hides both.
        If PuC19 = "A" Then
            If PuC21 = "A" Then
                Labeltax2.Visible = True
                LinkTax2.Visible = False
            Else
                Labeltax2.Visible = False
                LinkTax2.Visible = True
            End If
        Else
            Labeltax2.Visible = False
            LinkTax2.Visible = False
        End If
        ' The ReadOnly and Enabled switches repeat the field list coloured above. A field added to
        ' one block also needs adding to the other, or it will look editable while still locked,
        ' or the reverse.
        TxtC03.ReadOnly = False '施作城市
        txtPS.ReadOnly = False '施作區域
        txtPS1.ReadOnly = False '施作郵號
        TxtC04.ReadOnly = False '負責業務
        TxtC05.ReadOnly = False '目前負責店店
        ComboC05.Enabled = True '目前負責店店
        TxtC12.ReadOnly = False '客戶來源
        TxtC25.ReadOnly = False '結算方式
        TxtC26.ReadOnly = False '優惠代號
        TxtC35.ReadOnly = False '折價1抵用項目
        TxtC36.ReadOnly = False '折價1抵用卡號
        TxtC37.ReadOnly = False '折價1金額
        TxtC38.ReadOnly = False '折價2代碼
        TxtC39.ReadOnly = False '折價2扣卡號
        TxtC40.ReadOnly = False '折價2金額
        TxtC41.ReadOnly = False '折價3扣卡號
        txtC42.ReadOnly = False '折價3金額
        ComboC45S.Enabled = True '台數
        txtC46.ReadOnly = False '次數
        TxtC49.ReadOnly = False '優惠代號
        TxtC50.ReadOnly = False '折價1抵用項目
        TxtC51.ReadOnly = False '折價1抵用卡號
        txtC66.ReadOnly = False '折價1金額
        ComboC52.Enabled = True '台數
        TxtC55.ReadOnly = False '折價2扣卡號
        TxtC56.ReadOnly = False '折價2金額
        TxtC57.ReadOnly = False '折價3扣卡號
        TxtC58.ReadOnly = False '折價3金額
        TxtC59.ReadOnly = False '付款金額
        TxtC60.ReadOnly = False '備註
        ComboC63.Enabled = True '原寄發登錄地
        TxtC77.ReadOnly = False '折價4扣券代號
        TxtC78.ReadOnly = False 'TxtC78->計價單位:人台部數日期
        TxtC79.ReadOnly = False '折價4金額
        TxtA01.Enabled = True
        ' In edit mode the combo box replaces the TxtC05 text box for the responsible store.
        TxtC05.Visible = False '目前負責店店
        ComboC05.Visible = True
        TxtC04L1.Visible = False  '누계日수
        TxtC04L.Visible = True  '누계日수
        LinkLabel1.Enabled = True  '代碼說明
        LabEditEND.Visible = False
        ch_label_link(LabelC60, linkC60, False)
        linkC45.Visible = False
        ' The e-mail link is blanked and disabled while editing, and lblC75 is cleared with it.
        LinkLabelEMAIL.Text = ""
        lblC75.Text = ""
        LinkLabelEMAIL.Enabled = False
        ' These helpers run after ComboC63 and ComboC05 have been enabled above, so any state they
        ' set on the two combos is not overwritten by this method. Both helpers receive
        ' myDataFlag.
        unlock_combo_hw_set(ComboC63, myDataFlag)
        unlock_combo_staff_set(ComboC05, ComboC63, myDataFlag)
        '服務
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(22).ReadOnly = True
        '商品
        DataGridView2.ReadOnly = False
        ' The locked product columns by select order are 2 C01, 3 C01Name, 5 Unit, 9 GS1, 10 GS2,
        ' 11 C07, 14 C05 and 15 C05Name.
        DataGridView2.Columns(2).ReadOnly = True
        DataGridView2.Columns(3).ReadOnly = True
        DataGridView2.Columns(11).ReadOnly = True
        DataGridView2.Columns(14).ReadOnly = True
        DataGridView2.Columns(15).ReadOnly = True
        DataGridView2.Columns(5).ReadOnly = True
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(10).ReadOnly = True
        ' grid_chcolor runs after the locks are set and receives the name column of both grids.
        grid_chcolor(DataGridView1, DataGridView2, "C01Name", "C01Name")
        '服務
        DataGridView1.Columns(0).Visible = True

        '商品
        DataGridView2.Columns(0).Visible = True
        '20191029 
        If PuC778 = "A" Then
            ' The C43 column (header 使用商品) shows only when PuC778 is "A".
            DataGridView1.Columns(22).Visible = True
        Else
            DataGridView1.Columns(22).Visible = False
        End If
        LinkLabel3.Visible = False
        ' LinkTax3 appears only when PuC259 is "A", while LinkLabel3 is always hidden in edit
        ' mode.
        If PuC259 = "A" Then
            LinkTax3.Visible = True
        Else
            LinkTax3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Reloads both grids for the document keyed by TxtA01.Text and ComboA02.SelectedValue. Each
    ''' grid always gets at least one row to edit, and the summary helper runs last for each grid.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal bolCopy As Boolean = False)
        Dim i, j As Short
        Dim K As Short = 0
        Dim strResult, strSql As String
        Dim MyInt As Integer
        Dim Dr As DataRow
        Dim str As New Text.StringBuilder
        str.Length = 0
        ' Service lines left-join TBA015, TBA151 and TBA007 for the item, offer and staff names.
        ' Lines whose codes match nothing are still returned, with empty name columns.
        str.AppendLine("select 'DL' as G1D,rtrim(a.C01) as C01,")
        str.AppendLine("b.C01 as C01Name,a.C02,a.C03,")
        str.AppendLine(" a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04,")
        str.AppendLine(Ft_IIF("d.C27=''", "d.C02", "d.C27") + " as C04Name,")

        str.AppendLine("a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,")
        str.AppendLine("a.C14 as G1Flag,b.C02 as DefAmt")
        ' C43 is a computed column built from pub_點選用料 through SqlInsert, so every row carries the
        ' same value.
        str.AppendLine("," & SqlInsert(pub_點選用料, False) & " as C43")
        str.AppendLine(" from (((TBB010Q a left join TBA015 b on a.C01=b.A01) ")
        str.AppendLine(" left join TBA151 c on a.C15=c.A01)")
        str.AppendLine(" left join TBA007 d on a.C04=d.A01)")

        ' Single quotes in the document number are doubled so it stays inside the SQL literal. For
        ' example, A'1 is sent as A''1. Rows are ordered by A03, the line sequence.
        str.AppendLine(" Where a.A01='" & TxtA01.Text.Replace("'", "''") & "' and a.A02='" & ComboA02.SelectedValue & "' order by a.A03")
        ' Clear removes the previous document's rows but keeps the columns, so Fill only adds this
        ' document's lines and NewRow below still has every named column.
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = str.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        ' An empty result gets one placeholder row so the user has a line to type into. It holds
        ' defaults such as discount C07 = 100 and quantity C22 = 1.
        If mydt2.Rows.Count <= 0 Then
            Dr = mydt2.NewRow
            Dr("G1D") = "DL"
            Dr("G1Flag") = ""
            Dr("C01") = ""
            Dr("C01Name") = ""
            Dr("C02") = 0
            Dr("C03") = 0
            Dr("C07") = 100
            Dr("C09") = "" '網路銷售
            Dr("C10") = "" '網路商品
            Dr("C15") = "" '優惠代號
            Dr("C15Name") = "" '優惠
            Dr("C17") = "" '帳類
            Dr("C04") = "" '負責人
            Dr("C04Name") = "" '人名
            Dr("C18") = ""
            Dr("C19") = ""
            Dr("C20") = ctime4(0, "")
            Dr("C21") = 0
            Dr("C22") = 1
            Dr("C23") = 0
            Dr("A03") = 0
            Dr("G1Flag") = ""
            Dr("DefAmt") = 0
            Dr("C43") = "" '操作重印日期
            mydt2.Rows.Add(Dr)
        End If
        DataGridView1.DataSource = mydt2
        With DataGridView1
            ' Header text and fw_gridhand are applied only while the grid's Tag is empty.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                .Columns(1).HeaderText = "服務"
                .Columns(2).HeaderText = "名稱"
                .Columns(3).HeaderText = "單價"
                .Columns(4).HeaderText = "金額"
                .Columns(5).HeaderText = "折%"
                .Columns(6).HeaderText = "科目"
                .Columns(7).HeaderText = "歸屬卡"
                .Columns(8).HeaderText = "卡/券"
                .Columns(9).HeaderText = "出示卡券"
                .Columns(10).HeaderText = "抵扣代號"
                .Columns(11).HeaderText = "服務員"
                .Columns(12).HeaderText = "服務員"

                .Columns(17).HeaderText = "數量"
                .Columns(20).HeaderText = "摘要"
                .Columns(22).HeaderText = "使用商品"
                fw_gridhand(DataGridView1)
            End If

            .Columns(20).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' Column 2 gets three ninths of the usable width (the grid width less 55) plus 20. For
            ' example, a 955-pixel grid gives j = 100, so the name column is sized from 300 plus
            ' 20.
            j = Int((DataGridView1.Width - 55) / 9)
            .RowHeadersWidth = ItemColFlag
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(1).Width = 50
            .Columns(2).Width = RoundS(j * 3, 0) + 20
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            ' C21 (column 16) is hidden by name, not by index.
            .Columns("C21").Visible = False
            .Columns(17).Visible = True
            .Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Width = 50
            .Columns(21).Visible = False


            ' Every column is made unsortable, so clicking a header cannot reorder the lines away
            ' from the A03 order. Columns 3 to 5 (C02, C03, C07) take the format chosen from
            ' PuC748.
            MyInt = DataGridView1.ColumnCount - 1
            For K = 0 To MyInt
                .Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case K
                    Case 3, 4, 5
                        .Columns(K).DefaultCellStyle.Format = pub_gridShowNumeric_9Q(PuC748)
                        .Columns(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' The quantity column C22 shows one decimal place when PuC700 is "A", and
                    ' PubNumericGrid otherwise.
                    Case 17
                        If PuC700 = "A" Then
                            .Columns(K).DefaultCellStyle.Format = "##,##0.0"
                        Else
                            .Columns(K).DefaultCellStyle.Format = PubNumericGrid
                        End If

                        .Columns(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End Select
            Next
        End With

        '商品
        str.Length = 0
        ' Product lines join the item master TBA011, the per-line GS rows in TBB011QGS (matched on
        ' A01 and A03), the unit name in TBA105, staff names in TBA007, and a stock source aliased
        ' d.
        str.AppendLine("select 'DL' as G2D," & Ft_ImageCol() & " as G2Image,rtrim(a.C01) as C01,")
        str.AppendLine(" rtrim(b.C01) as C01Name,a.C02,")
        str.AppendLine(Ft_IIF_Isnull("x.C01", "''") + " as Unit,")
        str.AppendLine("a.C03,a.C04")
        str.AppendLine(",a.C06")
        str.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C03", "''") + ") as GS1")
        str.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C04", "''") + ") as GS2")
        str.AppendLine(",a.C07,a.C08,a.C10,a.C05,")
        str.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") + " as C05Name,b.C04 as kindid,b.C06 as staffp,")

        str.AppendLine("a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,")
        str.AppendLine("a.C18 as G2Flag,")

        str.AppendLine("a.C17,'' as C17List,")
        ' inv, ord and pur come from the stock source d, with 0 given as the alternative value
        ' when d has no matching row.
        str.AppendLine(ft_iif_isnull("d.C01", "0") + " as inv," + ft_iif_isnull("d.C03", "0") + " as ord," + ft_iif_isnull("d.C04", "0") + " as pur,")
        str.AppendLine("b.C09 as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,b.C59 as free")

        str.AppendLine("From (((((TBB011Q a left join TBA011 b on a.C01=b.A01)")
        '20210924
        str.AppendLine("left join TBB011QGS a2 on a.A01=a2.A01 and a.A03=a2.A03)")
        str.AppendLine("left join TBA105 x on b.C07=x.A01)")
        str.AppendLine("left join TBA007 c on a.C05=c.A01)")
        ' publeB5GS chooses how stock rows are matched. When it is False they match on item code
        ' only. When it is True they match on the GS row's code plus its four attributes C03 to
        ' C06 against d.A04 to d.A07. Both source builders receive ComboC63.SelectedValue.
        If publeB5GS = False Then
            str.AppendLine("left join " & Ft_TBB5_A01C01(ComboC63.SelectedValue, False) & " d on a.C01=d.A01)")
        Else
            str.AppendLine("left join " & Ft_TBB5_A01C01_GS(ComboC63.SelectedValue) & " d on a2.C01=d.A01 and a2.C03=d.A04 and a2.C04=d.A05 and a2.C05=d.A06 and a2.C06=d.A07)")
        End If
        str.AppendLine(" Where a.A01='" & TxtA01.Text.Replace("'", "''") & "'")
        str.AppendLine(" and a.A02='" & ComboA02.SelectedValue & "' order by a.A03")
        ' As with mydt2, clearing keeps the schema, so the placeholder row below can fill named
        ' columns.
        mydt3.Clear()
        AdoConn1.objCmd.CommandText = str.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)
        ' Label37 shows only when PuC771 is "A" and at least one loaded line has free equal to "Y"
        ' after trimming. The check runs before any placeholder row is added.
        If PuC771 = "A" Then
            If mydt3.AsEnumerable.Where(Function(x) x("free").ToString.Trim = "Y").Count > 0 Then
                Label37.Visible = True  '시술구입중 있음
            Else
                Label37.Visible = False  '시술구입중 있음
            End If
        Else
            Label37.Visible = False  '시술구입중 있음
        End If

        ' The placeholder product row defaults discount C06 to 100 and every stock figure to 0.
        ' Its free column is left unset.
        If mydt3.Rows.Count <= 0 Then
            Dr = mydt3.NewRow
            Dr("G2D") = "DL"
            Dr("G2Flag") = ""
            Dr("G2Image") = Nothing
            Dr("C01") = ""
            Dr("C01Name") = ""
            Dr("C02") = 0
            Dr("Unit") = ""
            Dr("C03") = 0
            Dr("C04") = 0
            Dr("C06") = 100
            Dr("GS1") = ""
            Dr("GS2") = ""
            Dr("C07") = ""
            Dr("C08") = ""
            Dr("C10") = ""

            Dr("C05") = ""
            Dr("C05Name") = ""
            Dr("kindid") = ""
            Dr("staffp") = 0

            Dr("C11") = ""
            Dr("C12") = ""
            Dr("C13") = ctime4(0, "")
            Dr("C14") = 0
            Dr("C15") = 0
            Dr("C16") = 0
            Dr("A03") = 0
            Dr("C17") = ""
            Dr("C17List") = ""
            Dr("inv") = 0
            Dr("ord") = 0
            Dr("pur") = 0
            Dr("DefAmt") = 0

            Dr("C19") = ""
            Dr("C20") = ""
            Dr("C21") = ""
            Dr("C22") = ""
            Dr("C23") = ""
            Dr("C24") = 0
            Dr("C25") = 0
            mydt3.Rows.Add(Dr)
        End If
        DataGridView2.DataSource = mydt3
        With DataGridView2
            ' Tag is set to "1" here, so the product headers are written only on the first load
            ' and later calls skip this block.
            If .Tag = "" Then
                .Tag = "1"
                .Columns(0).HeaderText = "+"
                .Columns(1).HeaderText = fw("商品")
                .Columns(2).HeaderText = fw("代碼")
                .Columns(3).HeaderText = fw("名稱")
                .Columns(4).HeaderText = fw("數量")
                .Columns(5).HeaderText = fw("單位")
                .Columns(6).HeaderText = fw("單價")
                .Columns(7).HeaderText = fw("金額")
                .Columns(8).HeaderText = fw("折%")
                .Columns(9).HeaderText = "批號"
                .Columns(10).HeaderText = pub_有效日
                .Columns(11).HeaderText = fw("科目")
                .Columns(12).HeaderText = fw("歸屬卡")
                .Columns(13).HeaderText = fw("卡/券代號")
                .Columns(14).HeaderText = fw("販售員")
                .Columns(15).HeaderText = fw("服務員")
                .Columns(16).HeaderText = fw("商品分類")
                .Columns(17).HeaderText = fw("員工價")
                .Columns(ItemColFlag).HeaderText = fw("摘要")
            End If
            .Columns(ItemColFlag).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' The product name column gets two sevenths of the usable width plus 40. For example,
            ' a 755-pixel grid gives j = 100, so the column is sized from 200 plus 40.
            j = Int((DataGridView2.Width - 55) / 7)
            .RowHeadersWidth = ItemColFlag
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Visible = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).Width = RoundS(j * 2, 0) + 40
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(11).Visible = False
            .Columns(12).Visible = False

            .Columns(13).Visible = False

            .Columns(16).Visible = False
            .Columns(17).Visible = False

            .Columns(14).Visible = False
            .Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            .Columns(18).Visible = False
            .Columns(19).Visible = False

            .Columns(20).Visible = False

            ' C14 and C15 are hidden by name. The ItemCol* constants hide the remaining trailing
            ' columns by their stored indexes.
            .Columns("C14").Visible = False
            .Columns("C15").Visible = False

            .Columns(ItemColC16).Visible = False
            .Columns(ItemColFlag).Width = 50
            .Columns(ItemColC17).Visible = False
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
            ' PuC101 "B" hides the unit column. PuC841 and PuC842 control the batch column (GS1)
            ' and the expiry column (GS2).
            If PuC101 = "B" Then .Columns(5).Visible = False
            If PuC841 = "A" Then
                .Columns(9).Visible = True
            Else
                .Columns(9).Visible = False
            End If
            If PuC842 = "A" Then
                .Columns(10).Visible = True
            Else
                .Columns(10).Visible = False
            End If
            .Columns(ItemColC26).Visible = False

            ' All product columns are unsortable. Quantity (4) uses PubNumericGrid, while price,
            ' amount and discount (6 to 8) use the PuC748 format, all centred.
            MyInt = .ColumnCount - 1
            For K = 0 To MyInt
                .Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case K
                    Case 4

                        .Columns(K).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    Case 6, 7, 8

                        .Columns(K).DefaultCellStyle.Format = pub_gridShowNumeric_9Q(PuC748)
                        .Columns(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
            ' The image column is shown and filled only when PubItemImageShow is True. load_pic_x
            ' is reset to 0 before grid_load_pic loads the pictures keyed by C01.
            If PubItemImageShow = True Then
                .Columns(1).Visible = True
                .Columns(1).Width = 60
                load_pic_x = 0
                grid_load_pic(DataGridView2, mydt3, 1, 15, "C01")
            End If
        End With
        Dim ck As String
        ' Ck_C22 becomes True only when TBB010_C22 returns True and ck comes back as "OK". Once
        ' True, the check is skipped on every later reload.
        If Ck_C22 = False Then
            ck = ""
            If TBB010_C22(mydt2, ck, AdoConn1) Then
                If ck = "OK" Then Ck_C22 = True
            End If
        End If

        ' Summary rows are computed after binding. The services grid passes columns 1, 2 and 17
        ' (code, name, quantity), and the products grid passes 2, 3 and 4, the same three fields
        ' in its own layout.
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, False, Nothing, False)
        getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, False, Nothing, False)
    End Sub

End Class
