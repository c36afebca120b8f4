' Shows, for one item code, a per-location grid of sales over a chosen number of months, stock,
' open order and purchase quantities and location price, plus the item's header prices from
' TBA011. A caller fills it through gHelp, which loads the header through setItemCost, restores
' the month span from the ini file and builds the grid in ShowGrid. Changing the span saves it and
' rebuilds the grid. Clicking numeric cells opens detail forms, clicking the first two columns
' swaps the price label to that location's price, and the close button hides the form instead of
' disposing it. myleItemGp switches the stock source, clamps negative stock and hides the order
' and purchase columns.
Option Explicit On

Imports EzTooL.Fun_App
Imports EzTooL.Fun_Days

Public Class prnItemListP
    Private cPrnNum As String
    Private nMaxLine As Integer = 54
    ''' <summary>
    ''' Starts True so Load blanks TL; gHelp sets it False, so if gHelp runs before the form is
    ''' shown, the TL text that setItemCost loaded survives Load.
    ''' </summary>
    Private bolTLCler = True
    Private strDate As String
    Private strTime As String

    Private pubSelect As String = "0"
    ''' <summary>
    ''' Employee price formatted by setItemCost; CClick reuses it so the price label keeps this
    ''' value when only the selling price changes per location.
    ''' </summary>
    Private pPri As String
    Private myleItemGp As Boolean = False 'false:不是組合商品或是唯讀,true:組合商品的銷量計算與不能轉調
    ''' <summary>
    ''' myleItemGp must be set before ShowGrid, which reads it to pick the query. setItemCost runs
    ''' first so the header labels are filled even if the grid query fails. Always returns True.
    ''' </summary>
    Public Function gHelp(ByVal strItem As String, Optional strSelect As String = "0", Optional ByVal byleItemGp As Boolean = False) As Boolean
        TxtItem.Text = strItem
        pubSelect = strSelect
        setItemCost(strItem)
        myleItemGp = byleItemGp
        bolTLCler = False
        ' -----起迄月
        Dim str() = New String(5) {}, str_N() = New String(5) {}
        ' Values are month counts fed to DateAdd and month_between in ShowGrid; the display texts
        ' only label them.
        str(0) = "1" : str_N(0) = "1 個月"
        str(1) = "2" : str_N(1) = "2 個月"
        str(2) = "3" : str_N(2) = "3 個月"
        str(3) = "6" : str_N(3) = "6 個月"
        str(4) = "12" : str_N(4) = "12 個月"
        str(5) = "24" : str_N(5) = "24 個月"
        ComboListsNotDB(ComboSales, str, str_N)
        Dim strbuf = ""
        ini_read("31", strbuf)
        ' A stored value of 0 or above 6 falls back to index 2, the "3" entry. For example, a
        ' stored "12" shows 3 months, while a stored "6" is selected directly.
        If CDBL_X(strbuf) = 0 Then
            ComboSales.SelectedIndex = 2
        ElseIf CDBL_X(strbuf) > 6 Then
            ComboSales.SelectedIndex = 2
        Else
            ComboSales.SelectedValue = strbuf
        End If
        ShowGrid()
        Return True
    End Function


    Private Sub prnItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = DorroVia.MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)
        ' Only when gHelp has not run yet, so a form shown before being filled starts with an
        ' empty TL.
        If bolTLCler = True Then
            TL.Text = ""
        End If
        TxtItem.BackColor = LockColor
        ComboSales.BackColor = UnLockColor
        ' Owner is read without a null check, so the form must be shown with an owner. Under
        ' frmItem its right edge lines up with the owner's right edge, 150 pixels lower; otherwise
        ' it sits to the right of the owner's left edge by its own width plus 52.
        If Owner.Name = "frmItem" Then
            Me.Location = New Point(Owner.Location.X + (Owner.Width - Me.Width), Owner.Location.Y + 150)

        Else
            Me.Location = New Point(Owner.Location.X + Me.Width + 52, Owner.Location.Y)
        End If
        ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' Builds one row per location from TBA106 for the item in TxtItem. An empty item code leaves
    ''' the grid unchanged.
    ''' </summary>
    Private Sub ShowGrid()
        If TxtItem.Text.Trim = "" Then Exit Sub

        Dim xQAXi As Short = 0, str As String = ""
        Dim tb As New DataTable, tb_N As New DataTable
        Dim sdat_S As String
        Dim sdat_E As String = Cdays()

        Try
            ' Start defaults to today minus the selected months, e.g. 3 months back from today.
            ' Both bounds then pass through month_between, and the labels show whatever values
            ' they hold afterwards.
            sdat_S = FormatDay(DateAdd(DateInterval.Month, -ComboSales.SelectedValue, CDate(Cdays())), "yyyy/MM/dd")
            month_between(Cdays(), CInt(CDBL_X(ComboSales.SelectedValue)), sdat_S, sdat_E, True)

            str = str & " select a.A01,A.C01 as 據點 ,"
            ' Per-location sales: sums x.C02 over TBB011 lines whose TBB009 header date y.C01 lies
            ' in the range and whose y.C43 is this location. A null sum becomes '0', so rows
            ' without sales still pass the filter below.
            str = str & "(select " & Ft_IIF_Isnull("sum(x.C02)", "'0'") & " from TBB011 x left join TBB009 y on x.A01=y.A01  where y.C01 between '" & sdat_S & "' and  '" & sdat_E & "' and x.C01=b.A01 and y.C43=a.A01) as SNum,"
            str = str & "b.C01 as 庫存量,b.C03 as 訂單未出,b.C04 as 採購未到," & Ft_IIF_Isnull("c.c01", "0") & " as 據點售價," & Ft_IIF_Isnull("c.c05", "''") & " as 網址 from (TBA106 a "
            ' Normal items read stock from TBB005. Combination mode joins the derived table
            ' returned by Ft_TBB5_A01A03C01 in its place, aliased b so the rest of the query is
            ' unchanged.
            If Not myleItemGp Then
                str = str & " inner join TBB005 b on a.A01=b.A03) left join TBA011WH c on b.A01=c.A01 and b.A03=c.A02"
            Else
                str = str & " inner join " & Ft_TBB5_A01A03C01(TxtItem.Text.Trim, True) & " b on a.A01=b.A03) left join TBA011WH c on b.A01=c.A01 and b.A03=c.A02"
            End If
            str = str & " where b.A01=" & SqlInsert(TxtItem.Text.Trim, False)
            If PuC109 = "B" Then '可進銷存的據點
                str = str & " and a.A01='10010'"
            End If
            str = str & " order by a.A01,b.A01"
            AdoConn1.objCmd.CommandText = str
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tb)

            ' In combination mode 庫存量 becomes the 可組量 column, and negative values are shown as 0.
            If myleItemGp = True Then
                Dim count1 As Short = tb.Rows.Count - 1
                For xQAXi = 0 To count1
                    If CDBL_X(tb.Rows(xQAXi)("庫存量")) < 0 Then
                        tb.Rows(xQAXi)("庫存量") = 0
                    End If
                Next
            End If
            lblSMonth.Text = sdat_S
            lblEMonth.Text = sdat_E
            ' Drops locations where all five figures are zero. A row with stock 0 and sales 0 but
            ' a price of 120 is kept because 據點售價<>0.
            tb.DefaultView.RowFilter = "( 庫存量<>0 or 訂單未出<>0 or 採購未到<>0 or SNum<>0  or 據點售價<>0 )"
            tb_N = tb.DefaultView.ToTable
            DataGridView1.DataSource = tb_N
            With DataGridView1
                .RowHeadersWidth = 25
                .Columns(1).HeaderText = "據點"
                If myleItemGp = True Then
                    .Columns(3).HeaderText = "可組" & strNewLine & "量"
                Else
                    .Columns(3).HeaderText = "庫存" & strNewLine & "量"
                End If

                .Columns(4).HeaderText = "訂單" & strNewLine & "未出"
                .Columns(5).HeaderText = "採購" & strNewLine & "未到"
                .Columns(6).HeaderText = "據點" & strNewLine & "售價"
                .Columns(7).HeaderText = "網址"
                fw_gridhand(DataGridView1)
                ' The header repeats the selected month count, e.g. "3個月" over "銷量".
                .Columns(2).HeaderText = ComboSales.SelectedValue & "個月" & strNewLine & "銷量"
                Dim count As Short = .ColumnCount - 1
                For xQAXi = 0 To count
                    .Columns(xQAXi).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(xQAXi).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case xQAXi
                        Case 2, 3, 4, 5, 6
                            .Columns(xQAXi).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(xQAXi).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next
                If PuC109 = "B" Then '可進銷存的據點
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                ' Order and purchase columns follow the PuC26 and PuC704 settings, but the block
                ' below hides both in combination mode whatever those settings are.
                If PuC26 = "A" Then
                    .Columns(4).Visible = True
                Else
                    .Columns(4).Visible = False
                End If

                If PuC704 = "A" Then
                    .Columns(5).Visible = True
                Else
                    .Columns(5).Visible = False
                End If
                If myleItemGp = True Then
                    .Columns(4).Visible = False
                    .Columns(5).Visible = False
                End If

                ' Price and URL columns appear only when PuC715 is "A".
                If PuC715 <> "A" Then
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                End If

            End With

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Runs even after a query error. Each sales cell at or below zero becomes a plain
            ' read-only text cell, so it has no clickable content in CellContentClick.
            Dim count1 As Short = DataGridView1.Rows.Count - 1
            For xQAXi = 0 To count1
                If CDBL_X(DataGridView1.Rows(xQAXi).Cells(2).Value.ToString) <= 0 Then
                    DataGridView1(2, xQAXi) = New DataGridViewTextBoxCell()
                    DataGridView1(2, xQAXi).ReadOnly = True
                End If
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Columns follow the query order: 0 location key, 1 據點, 2 SNum, 3 stock, 4 open orders, 5 open
    ''' purchases.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Select Case e.ColumnIndex
            Case 2  'SNum
                ' A blank location key or a zero figure opens nothing. prnSaleItemList gets only
                ' Owner = Me from this form.
                If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then Exit Sub
                If CDBL_X(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value.ToString.Trim) = 0 Then
                    Exit Sub
                End If
                Dim item = New prnSaleItemList
                item.Owner = Me
                item.ShowDialog()

            Case 4  '訂單未出
                If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then Exit Sub
                If CDBL_X(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value.ToString.Trim) = 0 Then
                    Exit Sub
                End If
                Dim item = New prnItemOrderDetial
                item.Owner = Me
                ' Passes the item code and the row's location key. This path calls gHelp and never
                ' calls ShowDialog itself.
                item.gHelp("", TxtItem.Text.Trim, DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim, "", "", "", "", "", "A")
            Case 5  '採購未到
                If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then Exit Sub
                If CDBL_X(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value.ToString.Trim) = 0 Then
                    Exit Sub
                End If
                Dim item = New prnPurDiff
                item.Owner = Me
                item.ShowDialog()

            Case 3
                Exit Sub
        End Select
    End Sub
    Private Sub LKItem_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim frm = New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills the header labels from the TBA011 row whose trimmed A01 matches. If there is no row or
    ''' the read fails, the labels and pPri keep their earlier values.
    ''' </summary>
    Private Sub setItemCost(ByVal strItem As String)
        Dim Selstr As String, tb As New DataTable
        Selstr = "select C01,C05,C06,C09,C30,C34,C35,C41,C38,C39 From TBA011 Where rtrim(A01)=" & SqlInsert(strItem, False) & ""
        If Fun_GetData(AdoConn1, Selstr, tb, False) = True Then
            If tb.Rows.Count > 0 Then
                TL.Text = tb.Rows(0).Item("C01").ToString
                lblPrice.Text = fw("售價 : ") & FormatRound(tb.Rows(0).Item("C09").ToString, False, False) & "   " & fw("員工價 : ") & FormatRound(tb.Rows(0).Item("C06").ToString, False, False)
                ' C06 is stored in pPri as well as shown, because CClick rebuilds the price label
                ' from it.
                pPri = FormatRound(tb.Rows(0).Item("C06").ToString, False, False)
                strDate = tb.Rows(0).Item("C35").ToString
                strTime = tb.Rows(0).Item("C41").ToString
                Labelps1.Text = tb.Rows(0).Item("C38").ToString.Trim
                Labelps2.Text = tb.Rows(0).Item("C39").ToString.Trim
                ' TL is styled as a link when either note holds an http or https address. Labelps1
                ' is checked first, the same order TL_Click uses to pick which address to open.
                If InStr_fw(Labelps1.Text, "http://") <> 0 Or InStr_fw(Labelps1.Text, "https://") <> 0 Then
                    TL.Font = New Font(TL.Font, FontStyle.Underline)
                    TL.Cursor = System.Windows.Forms.Cursors.Hand
                Else
                    TL.Font = New Font(TL.Font, FontStyle.Regular)
                    TL.Cursor = System.Windows.Forms.Cursors.Default
                    If InStr_fw(Labelps2.Text, "http://") <> 0 Or InStr_fw(Labelps2.Text, "https://") <> 0 Then
                        TL.Font = New Font(TL.Font, FontStyle.Underline)
                        TL.Cursor = System.Windows.Forms.Cursors.Hand
                    Else
                        TL.Font = New Font(TL.Font, FontStyle.Regular)
                        TL.Cursor = System.Windows.Forms.Cursors.Default
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, so gHelp setting the index does not
    ''' write back. The ini value is the one gHelp restores next time.
    ''' </summary>
    Private Sub ComboSales_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboSales.SelectionChangeCommitted
        ini_write("31", ComboSales.SelectedValue.ToString)
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Opens the Labelps1 address when it has one, otherwise the Labelps2 address; otherwise the
    ''' click does nothing.
    ''' </summary>
    Private Sub TL_Click(sender As Object, e As EventArgs) Handles TL.Click
        If InStr_fw(Labelps1.Text, "http://") <> 0 Or InStr_fw(Labelps1.Text, "https://") <> 0 Then
            GetWeb(Labelps1.Text, False)
        ElseIf InStr_fw(Labelps2.Text, "http://") <> 0 Or InStr_fw(Labelps2.Text, "https://") <> 0 Then
            GetWeb(Labelps2.Text, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs each time DataSource is assigned. The comparison with 0 converts the trimmed cell text
    ''' to a number, so both "0" and "0.00" count as zero.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' 获取当前行对象
            Dim row As DataGridViewRow = DataGridView1.Rows(i)
            If row.Cells("SNum").Value IsNot Nothing AndAlso row.Cells("SNum").Value.ToString.Trim = 0 Then
                ' 设置隐藏按钮
                DataGridView1("SNum", i) = New DataGridViewTextBoxCell()
            End If

            If row.Cells("C03").Value IsNot Nothing AndAlso row.Cells("C03").Value.ToString.Trim = 0 Then
                ' 设置隐藏按钮
                DataGridView1("C03", i) = New DataGridViewTextBoxCell()
            End If

            If row.Cells("C04").Value IsNot Nothing AndAlso row.Cells("C04").Value.ToString.Trim = 0 Then
                ' 设置隐藏按钮
                DataGridView1("C04", i) = New DataGridViewTextBoxCell()
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Unchecks CheckBoxSHO_H on the recognised owner types before hiding. The form stays alive, so
    ''' a later gHelp call can refill it.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmdShowCard.Click
        If Not Owner Is Nothing Then
            If Owner.Name = "frmItemSelectAll" Then
                CType(Owner, frmItemSelectAll).CheckBoxSHO_H.Checked = False
            ElseIf Owner.Name = "frmItemQuest" Then
                CType(Owner, frmItemQuest).CheckBoxSHO_H.Checked = False
            ElseIf Owner.Name = "frmItem" Then
                CType(Owner, frmItem).CheckBoxSHO_H.Checked = False
            End If
        End If

        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only clicks on columns 0 and 1 change the price; the query for other columns is built but
    ''' not run.
    ''' </summary>
    Private Sub CClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                Dim Selstr As String = "", sql_str As String = ""
                Selstr = "select a.C01 From TBA011WH a"
                Selstr = Selstr & " left join TBA106 b on a.A02=b.A01"
                Selstr = Selstr & " where a.A01='" & Replace(TxtItem.Text.Trim, "'", "''") & "'"
                ' Matches the location by TBA106.C01 against the row's A01N cell, with quotes
                ' doubled in both values.
                Selstr = Selstr & " and b.C01='" & Replace(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A01N").Value.ToString.Trim, "'", "''") & "'"

                Select Case e.ColumnIndex
                    Case 0, 1 'show data
                        Try
                            sql_str = Fun_GetData(AdoConn1, Selstr, False)
                            ' A missing or zero location price leaves the label as it was. Any
                            ' exception is swallowed and has the same effect.
                            If Val(sql_str) = 0 Then
                                Exit Sub
                            End If
                            lblPrice.Text = fw("售價 : ") & FormatRound(sql_str, False, False) & "   " & fw("員工價 : ") & pPri

                        Catch ex As Exception

                        End Try
                End Select
            End If
        End If
    End Sub
End Class
