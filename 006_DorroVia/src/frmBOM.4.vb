' Loads one bill-of-materials record into the form: its header fields, a material grid and a
' processing-cost grid. subShowData copies the current record of myRS into the header controls and
' can then call ShowGrid and ShowGrid2. Each of those queries by the key in TxtA01, fills the
' form-level table mydt2 or mydt3 through AdoConn1's shared command and adapter, adds a blank
' starter row when nothing matches, and sets headers, widths and visibility from global settings.
' ShowGrid reads TxtA01 and ComboC32, so both must be set before it runs. SetButtons2 switches the
' toolbar between browse and edit modes.
Imports System.Text

Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the material-line query on TBB164 for the current key, limited to rows whose A02 is
    ''' 'A', and ordered by the line number A03. bolCopy is used when duplicating a record: every
    ''' loaded line gets C06 reset to zero.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal bolCopy As Boolean = False)
        Dim sSQL As New StringBuilder, I As Int16
        '顯視Grid2明細資料
        I = 0

        sSQL.Clear()
        sSQL.AppendLine("select 'DL' as G1D,")
        sSQL.AppendLine(Ft_ImageCol() & " as G1Image,")
        sSQL.AppendLine("a.C01,b.C01 as C01Name,")
        sSQL.AppendLine("a.C02,")
        sSQL.AppendLine(Ft_Cdbl("0") & " as PurQty,")
        sSQL.AppendLine(Ft_IIF_Isnull("g.C01", "''") & " as UnitPur,")
        sSQL.AppendLine(Ft_Cdbl("0") & " as PurQtyMod,")
        sSQL.AppendLine(Ft_IIF_Isnull("k.C01", "''") & " as Unit,")
        sSQL.AppendLine("a.C03,a.C04,a.C05,a.C06,")
        ' Stock quantity comes out as 0 when c.C01 is null or zero, and as c.C01 otherwise; for
        ' example, null becomes 0, then 0=0 is true, so the result is 0.
        sSQL.AppendLine(Ft_IIF(Ft_IIF_Isnull("c.C01", "0") & "=0", "0", "c.C01") & " as Qty")
        sSQL.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ") as 批號")
        sSQL.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ") as 有效日")
        sSQL.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C05", "''") & ") as GS3")
        sSQL.AppendLine(",rtrim(" & Ft_IIF_Isnull("a2.C06", "''") & ") as GS4")
        sSQL.AppendLine("," & Ft_IIF_Isnull("g.C04", "1") & " as UnitQty,")
        sSQL.AppendLine(Ft_IIF_Isnull("a.C07", "''") & " as Flag,")
        sSQL.AppendLine("a.A03")
        ' The five opening parentheses pair with the five left joins, and each join line closes
        ' one of them, including both branches below.
        sSQL.AppendLine(" from (((((TBB164 a left join TBA011 b on a.C01=b.A01)")
        sSQL.AppendLine(" left join TBB164GS a2 on a.A01=a2.A01 and a.A03=a2.A03)")
        ' With publeB5GS off, stock comes from TBB005 for the warehouse chosen in ComboC32 and is
        ' matched by item code only. With it on, TBB005GS is matched on all six detail fields of
        ' a2, so stock is looked up per batch and expiry. Apostrophes are doubled before the
        ' values go into the SQL.
        If Not publeB5GS Then
            sSQL.AppendLine(" left join (select A01,C01 from TBB005 where A03='" & CStr(ComboC32.SelectedValue & "").Replace("'", "''") & "') c on b.A01=c.A01) ")
        Else
            sSQL.AppendLine(" left join (select A01,A03,A04,A05,A06,A07,C01 from TBB005GS ) c on a2.C01=c.A01 and a2.C02=c.A03 and a2.C03=c.A04 and a2.C04=c.A05 and a2.C05=c.A06 and a2.C06=c.A07)")
        End If
        sSQL.AppendLine(" left join TBA105 k on b.C07=k.A01)")
        sSQL.AppendLine(" left join TBA115 g on b.C58=g.A01)")
        sSQL.AppendLine(" where a.A01='" & TxtA01.Text.Replace("'", "''") & "'")
        sSQL.AppendLine(" and a.A02='A'")
        sSQL.AppendLine(" order by a.A03")

        ' Clear removes the rows but keeps the columns, so the column positions used below stay
        ' valid on reloads; the shared command's text is replaced on each call.
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = sSQL.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)

        ' When the record has no lines, a single starter row is added so the grid still has an
        ' editable line. Its column names must match the aliases in the query above, and it starts
        ' with quantity 1, conversion 1 and line number 1.
        If mydt2.Rows.Count <= 0 Then
            Dim row As DataRow = mydt2.NewRow
            row("G1D") = "DL"
            row("G1Image") = Nothing
            row("C01") = ""
            row("C01Name") = ""
            row("PurQty") = 1
            row("UnitPur") = ""
            row("PurQtyMod") = 0
            row("Unit") = ""
            row("C02") = ""
            row("C03") = 0
            row("C04") = 0
            row("C05") = 0
            row("C06") = 0
            row("Qty") = 0
            row("批號") = ""
            row("有效日") = ""
            row("GS3") = ""
            row("GS4") = ""
            row("UnitQty") = 1
            row("Flag") = ""
            row("A03") = 1
            mydt2.Rows.Add(row)
        Else
            If bolCopy Then
                For I = 0 To mydt2.Rows.Count - 1
                    mydt2.Rows(I)("C06") = 0
                Next
            End If
        End If

        DataGridView1.DataSource = mydt2
        With DataGridView1
            ' Headers are set and fw_gridhand is called only while the grid's Tag equals the empty
            ' string.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                ' Positions follow the select order: 0 G1D, 1 G1Image, 2 C01, 3 C01Name, 4 C02, 5
                ' PurQty, 6 UnitPur, 7 PurQtyMod, 8 Unit, 9 C03, then C04, C05, C06, Qty, 批號, 有效日,
                ' GS3, GS4, UnitQty, Flag and A03.
                .Columns(1).HeaderText = "商品"
                .Columns(2).HeaderText = "商品代號"
                .Columns(3).HeaderText = "名稱"
                .Columns(5).HeaderText = "製作單位量"
                .Columns(6).HeaderText = "製作單位"
                .Columns(7).HeaderText = "零散量"
                .Columns(4).HeaderText = "單位"

                ' When PuC756 is "B", columns 8 and 9 are relabelled, and further down columns 5
                ' to 7 are hidden.
                If PuC756 = "B" Then
                    .Columns(8).HeaderText = "單位"
                    .Columns(9).HeaderText = "製作量"
                Else
                    .Columns(9).HeaderText = "實際製作量"
                    .Columns(8).HeaderText = "入庫單位"
                End If
                .Columns(ColC04).HeaderText = "單價"
                .Columns(ColC05).HeaderText = "金額"
                .Columns(ColC06).HeaderText = "已進貨"
                .Columns(ColC06).Visible = False
                .Columns(ColQty).HeaderText = "庫存"
                .Columns(Col批號).HeaderText = "批號"
                .Columns(Col有效日).HeaderText = pub_有效日
                .Columns(16).HeaderText = ""
                .Columns(Col_GS4).HeaderText = ""
                .Columns(colUnitQty).HeaderText = "Debug(換算量)"
                .Columns(ColFlag).HeaderText = "摘要"

                Call fw_gridhand(DataGridView1)
            End If
            .Columns(ColFlag).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, 0)

            ' A seventh of the grid width sets the name column to 1.5 times that value; for
            ' example, a width of 700 gives 100, and the name column is then 150.
            Dim ColW As Short = CShort(RoundS(DataGridView1.Width / 7))
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '其他欄自動依內容調整寬度    
            .Columns(1).Visible = False

            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(3).Width = ColW * 1.5

            .Columns(4).Visible = False ' 單位
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC04).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '單價
            .Columns(ColC05).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '金額
            .Columns(ColC06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '已進貨
            .Columns(ColQty).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(colUnitQty).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColFlag).Width = 50

            ' Every column is made unsortable, so rows keep the A03 order from the query.
            ' Positions 5, 7, 9 and 10 to 13 are PurQty, PurQtyMod, C03, C04, C05, C06 and Qty,
            ' and these get the numeric format and centred alignment.
            For iCol As Integer = 0 To .ColumnCount - 1
                .Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case iCol
                    Case 5, 7, 9, 10, 11, 12, 13
                        .Columns(iCol).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

            .Columns(ColA03).Visible = False '隱藏序號

            ' Whether the batch, expiry and summary columns are shown depends on the settings
            ' PuC841, PuC842 and PuC156 being "A".
            If PuC841 = "A" Then
                .Columns(Col批號).Visible = True
            Else
                .Columns(Col批號).Visible = False
            End If

            If PuC842 = "A" Then
                .Columns(Col有效日).Visible = True
            Else
                .Columns(Col有效日).Visible = False
            End If

            .Columns(16).Visible = False
            .Columns(Col_GS4).Visible = False
            If PuC156 = "A" Then
                .Columns(ColFlag).Visible = True
            Else
                .Columns(ColFlag).Visible = False
            End If


            .Columns(colUnitQty).Visible = False '隱藏換算量只為debug用

            If PuC101 = "B" Then
                .Columns(8).Visible = False '入庫單位
            End If

            If PuC756 = "B" Then
                .Columns(5).Visible = False '製作單位量
                .Columns(6).Visible = False '製作單位
                .Columns(7).Visible = False '零散量
            End If

            ' Unit price and amount are shown only when PuUC06 is "Y".
            If PuUC06 = "Y" Then
                .Columns(ColC04).Visible = True '單價
                .Columns(ColC05).Visible = True '金額    
            Else
                .Columns(ColC04).Visible = False '單價
                .Columns(ColC05).Visible = False '金額    
            End If

            ' The image column is widened to PuBigImageHight only when the grid sits at Y = 55;
            ' otherwise it is 60 pixels wide.
            If PubItemImageShow Then
                .Columns(1).Visible = True
                If DataGridView1.Location.Y = 55 Then
                    .Columns(1).Width = PuBigImageHight
                Else
                    .Columns(1).Width = 60
                End If

                load_pic_x = 0
                Call grid_load_pic(DataGridView1, mydt2, 1, 25, "C01")
            End If
        End With
        Call getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 9, False, Nothing, False)
        Call SubUnitPurToUnit()

        ' RunWorkerAsync throws if the worker is already running, so a reload during a pending
        ' check does not start a second run.
        If Not BackgroundWorkerBKCk.IsBusy Then
            BackgroundWorkerBKCk.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Loads the processing-cost lines from TBB163S for the same key with A02 'A'. Each line takes
    ''' its cost name from TBA012 through the cost code.
    ''' </summary>
    Private Sub ShowGrid2()
        'Ot 加工費用
        Dim sSql As String = " select 'DL' as G2D,a.C01 as SC01,b.C01,a.C02 as SC02,a.C08 as SC08 from TBB163S a "
        sSql = sSql & " left join TBA012 b on a.C01=b.A01 "
        sSql = sSql & " where a.A01='" & TxtA01.Text.Replace("'", "''") & "' and a.A02='A' "

        mydt3.Clear()
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)

        ' The grid is bound before the starter row is added; the row still appears because it goes
        ' into the bound table.
        DataGridView2.DataSource = mydt3
        If mydt3.Rows.Count <= 0 Then
            Dim row As DataRow = mydt3.NewRow
            row("G2D") = "DL"
            row("SC01") = ""
            row("C01") = ""
            row("SC02") = 0
            row("SC08") = ""
            mydt3.Rows.Add(row)
        End If

        With DataGridView2
            If .Tag = "" Then
                .Columns(G2ColDel).HeaderText = "+"
                .Columns(G2ColSC01).HeaderText = fw("加工費用科目")
                .Columns(G2ColC01).HeaderText = fw("費用名稱")
                .Columns(G2ColSC02).HeaderText = fw("加工費用")
                .Columns(G2ColSC08).HeaderText = fw("加工費用說明")
                Call fw_gridhand(DataGridView2)
            End If
            For I As Integer = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                .RowHeadersWidth = 25
                ' The delete column and the description column get fixed widths; all other columns
                ' size to their contents.
                Select Case I
                    Case G2ColDel
                        .Columns(I).Width = 50 '刪
                    Case G2ColSC08
                        .Columns(I).Width = 300 '說明
                    Case Else
                        .Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '其他欄自動依內容調整寬度        
                End Select
                Select Case I
                    Case G2ColSC02
                        .Columns(I).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' OpBoolShowGrid lets a caller refresh only the header fields. bolCopy keeps the source
    ''' record's key until both grids have loaded, then shows the auto-number placeholder in TxtA01.
    ''' </summary>
    Public Sub subShowData(Optional OpBoolShowGrid As Boolean = True, Optional bolCopy As Boolean = False)
        ' When there is no current record, the header is blanked and the warehouse falls back to
        ' PuWarehouse. The process buttons are hidden, so a blank form offers neither action.
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            TxtC02.Text = ""
            LKC02.Text = ""
            TxtC05.Text = ""
            TxtC08.Text = ""
            ComboC09.SelectedValue = PuWarehouse
            LabC08.Text = ""
            TxtC30.Text = ""
            TxtC31.Text = ""
            ButtonToOther.Visible = False
            ButtonDeLOther.Visible = False
            LinkLab廠商加工費用.Text = ""
        Else
            ' A copy does not take over the source's processing status or vendor-cost link, so
            ' both process buttons stay hidden.
            If bolCopy Then '複製時
                ButtonToOther.Visible = False
                ButtonDeLOther.Visible = False
                LinkLab廠商加工費用.Text = ""
                LinkLab廠商加工費用.Tag = ""
            Else
                TxtC01.Text = Trim(myRS.Current("C01") & "")
                TxtC08.Text = Trim(myRS.Current("C08") & "")
                LabC08.Text = Fun_GetData(AdoConn1, " select C02 From TBA007 Where A01=" & SqlInsert(TxtC08.Text, False) & "", False)
                TxtC06.Text = Trim(myRS.Current("C06") & "")
                ' Only C06 = "Y" counts as processed and shows the undo button; any other value,
                ' including empty, shows the process button.
                If TxtC06.Text <> "Y" Then
                    LabType.Text = fw("加工狀態：") & fw("未加工")
                    ButtonToOther.Visible = True
                    ButtonDeLOther.Visible = False
                Else
                    LabType.Text = fw("加工狀態：") & fw("已加工")
                    ButtonToOther.Visible = False
                    ButtonDeLOther.Visible = True
                End If

                ' A non-empty C20 shows the vendor-cost link and keeps the C20 value in its Tag.
                If Trim(myRS.Current("C20") & "") = "" Then
                    LinkLab廠商加工費用.Text = ""
                    LinkLab廠商加工費用.Tag = ""
                Else
                    LinkLab廠商加工費用.Text = "廠商加工費用"
                    LinkLab廠商加工費用.Tag = Trim(myRS.Current("C20") & "")
                End If

            End If

            TxtA01.Text = Trim(myRS.Current("A01") & "")
            TxtC01.Text = Trim(myRS.Current("C01") & "")
            TxtC02.Text = Trim(myRS.Current("C02") & "")
            TxtC05.Text = Trim(myRS.Current("C05") & "")
            ComboC09.SelectedValue = myRS.Current("C09") & ""
            TxtC30.Text = Trim(myRS.Current("C30") & "")
            TxtC31.Text = Trim(myRS.Current("C31") & "")
            ' ComboC32 must hold the record's warehouse before ShowGrid runs, because the stock
            ' join filters on it.
            ComboC32.SelectedValue = myRS.Current("C32") & ""
            LKC02.Text = Fun_GetData(AdoConn1, " select C02 From TBA006 Where A01=" & SqlInsert(TxtC02.Text, False) & "", False)

            ShowPicbox()
        End If

        ' The last-editor label is looked up with whatever key is in TxtA01, which is empty when
        ' there is no record.
        LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "TBB163", TxtA01.Text.Trim, "")
        If OpBoolShowGrid Then
            Call ShowGrid(bolCopy)
            Call ShowGrid2()
        End If

        ' The placeholder is written only after the grid queries, so they ran against the source
        ' key.
        If bolCopy Then TxtA01.Text = fw("自動編號")
    End Sub

    ''' <summary>
    ''' bVal True is browse mode, with navigation and action buttons shown and Cancel/Update hidden;
    ''' False reverses this for editing. The optional flags can only show CSelect and Cquest in
    ''' browse mode; otherwise those two stay hidden.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdInput1.Visible = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdPAdd.Visible = False
        cmdZero.Visible = bVal
        cmdout.Visible = bVal
        cmdin.Visible = bVal
        cmdOD.Visible = False
        cmdinout.Visible = bVal
        cmdDelete.Visible = bVal
        cmdHelp.Visible = bVal
        Cbarcode.Visible = False
        cmdPrn.Visible = bVal
        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        If WithQuest Then
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If
        ' The copy button is hidden in both modes.
        Ccopy.Visible = False
        If Not bVal Then
            If myDataFlag <> 1 Then Ccopy.Visible = False
        End If
        cmdClose.Visible = bVal
        LKC05.Visible = bVal

        If pub採購訂金 Then
        End If
    End Sub
End Class
