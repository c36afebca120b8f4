' Loads the line items for the document identified by TxtA01 and ComboA02 into DataGridView1 and
' arranges the grid and its totals controls. ShowGrid builds one SQL query joining TBB015 with
' TBA011, TBB015GS, a stock source and TBA105, fills the shared table mydt2 through AdoConn1, and
' adds a default row when nothing is found. It sets column headers only while the grid's Tag is
' empty, then sizes, formats and hides columns according to flags such as PuC841, PuC842, PuC101,
' PubItemImageShow and PuUC06. Finally it refills mydtTBB014Dep, recomputes grid sums with
' getGVHeadSum and starts BackgroundWorkerBKCk if it is idle.
Partial Public Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When bolCopy is True and rows were found, C08 and C10 are blanked in every loaded row; with
    ''' no rows found, the default row is used unchanged.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal bolCopy As Boolean = False)
        Dim sbSql As New Text.StringBuilder
        Dim intW As Int16
        Dim idx1 As Integer
        Dim IntHW As Int16 = 0
        Dim strSql As String
        Dim nRow As DataRow

        '1.抓既有資料或預設資料
        '> 標題1
        strSql = "select 'DL' as G1D,"
        strSql = strSql & MLogin.Ft_ImageCol & " as G1Image,"
        strSql = strSql & "a.C01,b.C01 as C01Name,a.C02,"
        strSql = strSql & "a.C03,a.C04,"
        strSql = strSql & MLogin.Ft_IIF_Isnull("k.C01", "''") & " as Unit,"
        strSql = strSql & "a.C05, a.C06, a.C07, a.C08, a.C09, a.C10, "
        strSql = strSql & "b.C09 as Amt," & MLogin.Ft_IIF_Isnull("c.C01", "0") & " as Qty,"
        strSql = strSql & "rtrim(" & MLogin.Ft_IIF_Isnull("a2.C03", "''") & ") as 批號,"
        strSql = strSql & "rtrim(" & MLogin.Ft_IIF_Isnull("a2.C04", "''") & ") as 有效日,"

        strSql = strSql & "rtrim(" & MLogin.Ft_IIF_Isnull("a2.C05", "''") & ") as GS3,"
        strSql = strSql & "rtrim(" & MLogin.Ft_IIF_Isnull("a2.C06", "''") & ") as GS4,"

        strSql = strSql & "a.C11 as op1, "
        strSql = strSql & "a.C13 as Flag, "
        strSql = strSql & "a.A03,"
        strSql = strSql & "a.C12"
        ' The four opening parentheses are closed one by one after each join, so adding or
        ' removing a join means adjusting this count.
        strSql = strSql & " from ((((TBB015 a left join TBA011 b on a.C01=b.A01 )"
        strSql = strSql & " left join TBB015GS a2 on a.A01=a2.A01 and a.A03=a2.A03)"

        ' publeB5GS picks the stock source for Qty: False joins TBB005 rows whose A03 matches
        ' ComboC18 on the item alone; True joins TBB005GS on all six TBB015GS columns, so stock
        ' follows the row's lot details.
        If publeB5GS = False Then
            ' Single quotes in the combo value are doubled before it is embedded in the SQL text.
            strSql = strSql & " left join (select A01,C01 from TBB005 where A03='" & Replace(Convert.ToString(ComboC18.SelectedValue), "'", "''") & "') c on b.A01=c.A01)"
        Else
            strSql = strSql & " left join (select A01,A03,A04,A05,A06,A07,C01 from TBB005GS ) c on a2.C01=c.A01 and a2.C02=c.A03 and a2.C03=c.A04 and a2.C04=c.A05 and a2.C05=c.A06 and a2.C06=c.A07)"
        End If

        strSql = strSql & " left join TBA105 k on b.C07=k.A01)"
        ' Rows are ordered by A03, so the grid lists lines in sequence order.
        strSql = strSql & " where a.A01='" & Replace(Convert.ToString(TxtA01.Text), "'", "''") & "' and a.A02='" & Replace(Convert.ToString(ComboA02.SelectedValue), "'", "''") & "' " & " order by a.A03"

        ' Clearing and refilling the same mydt2 object keeps the grid's binding and the column
        ' layout from earlier loads.
        mydt2.Clear()

        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)

        ' An empty result still yields one editable row: numeric fields are 0, text is empty, C06
        ' is 100 and A03 is 1, so a new document opens with a single starter line.
        If mydt2.Rows.Count <= 0 Then
            nRow = mydt2.NewRow
            nRow.Item("G1D") = "DL"
            nRow.Item("G1Image") = Nothing
            nRow.Item("C01") = ""
            nRow.Item("C01Name") = ""
            nRow.Item("C02") = ""
            nRow.Item("C03") = 0
            nRow.Item("C04") = 0
            nRow.Item("Unit") = ""
            nRow.Item("C05") = 0
            nRow.Item("C06") = 100
            nRow.Item("C07") = 0
            nRow.Item("C08") = ""
            nRow.Item("C09") = ""
            nRow.Item("C10") = 0
            nRow.Item("Amt") = 0
            nRow.Item("Qty") = 0
            nRow.Item("批號") = ""
            nRow.Item("有效日") = ""
            nRow.Item("GS3") = ""
            nRow.Item("GS4") = ""
            nRow.Item("op1") = 0
            nRow.Item("Flag") = ""
            nRow.Item("A03") = 1
            nRow.Item("C12") = 0
            mydt2.Rows.Add(nRow)
        Else
            If bolCopy Then
                For IntHW = 0 To mydt2.Rows.Count - 1
                    mydt2.Rows(IntHW).Item("C08") = ""
                    mydt2.Rows(IntHW).Item("C10") = 0
                Next
            End If
        End If
        ' Binding happens only after the rows are final, so the grid never shows the pre-copy C08
        ' and C10 values.
        DataGridView1.DataSource = mydt2

        With DataGridView1
            ' Headers and fw_gridhand run only while Tag is an empty string; sizing and visibility
            ' below are applied on every call.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                .Columns(1).HeaderText = "商品"
                .Columns(2).HeaderText = "商品代號"
                .Columns(3).HeaderText = "名稱"
                .Columns(4).HeaderText = "單位"
                .Columns(5).HeaderText = "採購量"
                .Columns(6).HeaderText = "加工量"
                .Columns(7).HeaderText = "單位"
                .Columns(8).HeaderText = "加工價"
                .Columns(9).HeaderText = "售價%"   '20111012
                .Columns(ColC07).HeaderText = "小計"
                .Columns(ColC08).HeaderText = "採購單號"
                .Columns(ColC09).HeaderText = "店點"
                .Columns(ColC10).HeaderText = "採購序"
                .Columns(ColAmt).HeaderText = "目前售價"
                .Columns(ColQty).HeaderText = "庫存"

                .Columns.Item(Col批號).HeaderText = "批號"
                .Columns.Item(Col有效日).HeaderText = pub_有效日
                .Columns.Item(Col_GS3).HeaderText = ""
                .Columns.Item(Col_GS4).HeaderText = ""
                .Columns(Colop1).HeaderText = "原始進價"
                .Columns(ColFlag).HeaderText = "摘要"
                .Columns(ColC12).HeaderText = "費用分攤入成本"
                Call fw_gridhand(DataGridView1)
            End If
            .Columns(ColFlag).DefaultCellStyle.Font = New Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, 0)

            ' intW is a tenth of the grid width, rounded; for a grid 800 wide, intW is 80 and
            ' column 3 becomes 128 wide.
            intW = RoundS(DataGridView1.Width / 10, 0)
            .RowHeadersWidth = 25
            '+
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '商品
            .Columns(1).Visible = False
            '商品代號
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '名稱
            .Columns(3).Width = intW * 1.6
            '單位
            .Columns(4).Visible = False
            '採購量
            .Columns(5).Visible = False
            '加工量
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '加工價
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '售價% 20111012
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Column 9 gets an auto-size mode but stays hidden.
            .Columns(9).Visible = False
            '小計
            .Columns(ColC07).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '採購單號
            .Columns(ColC08).Visible = False
            '店點
            .Columns(ColC09).Visible = False
            '採購序號
            .Columns(ColC10).Visible = False
            '商品代號
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '零售價 20120322
            .Columns(ColAmt).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            '庫存
            .Columns(ColQty).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Batch and validity columns start hidden, and only the value "A" in PuC841 or PuC842
            ' shows them again; GS3 and GS4 remain hidden.
            .Columns.Item(Col批號).Visible = False
            .Columns.Item(Col有效日).Visible = False
            .Columns.Item(Col_GS3).Visible = False
            .Columns.Item(Col_GS4).Visible = False

            If PuC841 = "A" Then
                .Columns.Item(Col批號).Visible = True
            End If
            If PuC842 = "A" Then
                .Columns.Item(Col有效日).Visible = True
            End If

            '單位
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            '原始進價
            .Columns(Colop1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            '摘要
            .Columns(ColFlag).Width = 50

            '費用分攤入成本
            .Columns(ColC12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColA03).Visible = False

            '採購單號
            .Columns(ColC08).DefaultCellStyle.SelectionBackColor = SelectColor

            ' PuC101 equal to "B" hides the second unit column.
            If PuC101 = "B" Then
                .Columns(7).Visible = False
            End If

            ' Every column has sorting disabled; columns 5, 6, 8, 9 and the subtotal, current
            ' price and stock columns take the PubNumericGrid format and are centered.
            For idx1 = 0 To .ColumnCount - 1
                .Columns(idx1).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case idx1
                    Case 5, 6, 8, 9, ColC07, ColAmt, ColQty
                        .Columns(idx1).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(idx1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

            ' The image column's width depends on the grid's vertical position: at Y 55 it uses
            ' PuBigImageHight, otherwise 60. load_pic_x is reset to 0 before grid_load_pic loads
            ' pictures keyed by C01.
            If PubItemImageShow Then
                .Columns(1).Visible = True
                If DataGridView1.Location.Y = 55 Then
                    .Columns(1).Width = PuBigImageHight
                Else
                    .Columns(1).Width = 60
                End If
                load_pic_x = 0
                grid_load_pic(DataGridView1, mydt2, 1, 25, "C01")
            End If

            ' PuUC06 "Y" shows the price and subtotal columns with TxtC04, lblC04, lblC15 and
            ' TxtTotal; any other value hides them and also LKC13, which the "Y" branch leaves
            ' untouched.
            If PuUC06 = "Y" Then
                .Columns(8).Visible = True
                .Columns(ColC07).Visible = True
                lblC04.Visible = True
                lblC12.Visible = False
                lblC14.Visible = False
                lblC15.Visible = True

                TxtC04.Visible = True
                TxtC12.Visible = False
                TxtC13.Visible = False
                lblC13.Visible = False

                txtC14.Visible = False

                TxtTotal.Visible = True

            Else

                .Columns(8).Visible = False
                .Columns(ColC07).Visible = False

                Me.lblC04.Visible = False
                Me.lblC12.Visible = False
                Me.lblC14.Visible = False
                Me.lblC15.Visible = False

                Me.TxtC04.Visible = False
                Me.TxtC12.Visible = False
                Me.TxtC13.Visible = False
                Me.lblC13.Visible = False
                Me.LKC13.Visible = False

                Me.txtC14.Visible = False

                Me.TxtTotal.Visible = False
            End If
        End With

        ' The StringBuilder is cleared before building the TBB014Dep query for the same A01,
        ' limited to A02 "A" and ordered by A03 descending; values pass through SqlInsert rather
        ' than being concatenated directly.
        sbSql.Clear()
        sbSql.AppendLine("Select 'DL' as DL ,C01,C02")
        sbSql.AppendLine("from TBB014Dep")
        sbSql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtA01.Text, False)))
        sbSql.AppendLine(String.Format("and  A02={0}", SqlInsert("A", False)))
        sbSql.AppendLine(" order by A03 desc ")

        mydtTBB014Dep.Clear()
        AdoConn1.objCmd.CommandText = sbSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydtTBB014Dep)

        ' Sums are recomputed after both tables are loaded, so they reflect the rows just bound,
        ' including a default row.
        getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 6, False, Nothing, False)    '20140108

        ' RunWorkerAsync raises an exception if the worker is already running, so it is started
        ' only when IsBusy is False; a call made while busy starts nothing new.
        If BackgroundWorkerBKCk.IsBusy <> True Then BackgroundWorkerBKCk.RunWorkerAsync()

    End Sub
End Class
