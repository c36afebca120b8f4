' Loads the line items of the selected orders into DataGridView2 and works out how much stock each
' line can be given. ShowGrid2 can rebuild mydt2 with a two-part union query: plain lines from
' TBB011L with an empty C17, and lines from TBB011LGR with a non-empty C17. It sorts the rows by
' the ComboBoxSN option, passes them to a business call with myTBB005, and starts one of two
' background workers. It then filters the view to one order and sets the grid's captions, widths,
' images and row colours. subItemAllot spreads each item's Qty over the rows that share its C01,
' sets intYes and intState, and raises each matching order row's intState to the highest item
' state. The intState codes 2, 3 and 4 that ShowGrid2 colours are the ones subItemAllot writes.
Imports MessagingToolkit.QRCode.Codec
Imports EZInvoice
Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

#Region "變數區"
    '============GRID2的LINE的毛寬
    '=================================
#End Region
    '2018/10/03 後端排序
#Region "裝載tbGrid"
    Private Sub ShowGrid2(ByVal byDailySaleNo As String, ByVal byStore As String, ByVal by出貨倉庫代號 As String, Optional ByVal reload_db As Boolean = True, Optional ByVal mainEditup As Boolean = False)
        ' The IN list below is strOrderA01 with its last three characters cut off, so the string
        ' must end in a three-character separator. The empty check keeps Strings.Left from being
        ' asked for a negative length.
        If strOrderA01 = "" Then Exit Sub
        Dim i As Short = 0
        Dim tbByDaily As New DataTable
        Dim Sqlstring As New System.Text.StringBuilder
        Try
            ' With reload_db False, the query, the business call and the background worker are all
            ' skipped. Only the filter and the grid layout are applied again to the rows already
            ' in mydt2.
            If reload_db = True Then
                Sqlstring.Clear()
                '這個字數超過字數，字元字長已經超過 400 位元，就會衝
                '未出貨部份
                Sqlstring.AppendLine("select " & Ft_ImageCol() & " as G2Image,")
                Sqlstring.AppendLine(" rtrim(a.C01) as C01,")
                Sqlstring.AppendLine(" rtrim(b.C01) as C01Name,")
                Sqlstring.AppendLine(" " & Ft_IIF_Isnull("d.C01", "0") & " as Qty,")
                Sqlstring.AppendLine(" a.C02,")
                Sqlstring.AppendLine(Ft_IIF_Isnull("d.C04", "0") & " as PurQty,")
                Sqlstring.AppendLine(Ft_IIF_Isnull("x.C01", "''") & " as Unit,")
                Sqlstring.AppendLine("a.C03, a.C04, ")
                Sqlstring.AppendLine(" a.C06,a.C05,")
                Sqlstring.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,")
                Sqlstring.AppendLine(" rtrim(a.C17) as C17,'' as C17List,")
                Sqlstring.AppendLine(" b.C04 as kindid,")
                Sqlstring.AppendLine(" a.A01,a.A02,a.A03,")
                ' intNo is stock minus this row's ordered C02, so a negative value means the line
                ' is short. For example, stock 3 and C02 5 give -2, which sends subItemAllot down
                ' the intState 3 or 4 branch.
                Sqlstring.AppendLine(" (" & Ft_IIF_Isnull("d.C01", "0") & "-a.C02) as intNo,")
                ' intYes starts at 0 and intState at 1. These are only starting values, which
                ' subItemAllot later overwrites.
                Sqlstring.AppendLine(" 0 as intYes,1 as intState,")
                Sqlstring.AppendLine(" e.C52 as EC52,e.C01 as 日期,e.c02 as 時間,")
                Sqlstring.AppendLine(" " & Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C03", "0") & " as ord," & Ft_IIF_Isnull("d.C04", "0") & " as pur,")
                Sqlstring.AppendLine(" b.C09 as DefAmt")
                Sqlstring.AppendLine(",e.C01+e.C02 as 日期時間,e.C31+e.C32 as C31C32")
                Sqlstring.AppendLine(",e.C46 as EC46,e.C59 as EC59,e.C62 as EC62,e.C68 as EC68,e.C70 as EC70,e.C45 as EC45")
                Sqlstring.AppendLine(" From (((((TBB011L a left join TBA011 b on a.C01=b.A01)")
                Sqlstring.AppendLine(" left join TBA105 x on b.C07=x.A01)")
                Sqlstring.AppendLine(" left join TBA007 c on a.C05=c.A01)")
                ' The stock table d comes from Ft_TBB5_A01C01 for the chosen warehouse. This half
                ' passes False and the TBB011LGR half passes True, so the two halves can read
                ' stock differently for the same C01.
                Sqlstring.AppendLine(" left join " & Ft_TBB5_A01C01(by出貨倉庫代號, False) & " d on a.C01=d.A01)")
                Sqlstring.AppendLine(" left join TBB009L e on a.A01=e.A01)")
                Sqlstring.AppendLine(" where a.A01 in ('" & Strings.Left(strOrderA01, Len(strOrderA01) - 3) & "') ")
                ' Single quotes in byStore are doubled so the value stays inside its SQL string
                ' literal. The same is done for byDailySaleNo in the row filter.
                Sqlstring.AppendLine(" and a.A02='" & Replace(byStore, "'", "''") & "'")
                Sqlstring.AppendLine(" and a.C17='' ")
                ' UNION ALL needs both selects to return the same number of columns in the same
                ' order, and it keeps any duplicate rows.
                Sqlstring.AppendLine("union all")
                '組合品
                Sqlstring.AppendLine("select " & Ft_ImageCol() & " as G2Image,")
                Sqlstring.AppendLine(" rtrim(a.C01) as C01,")
                Sqlstring.AppendLine(" rtrim(b.C01) as C01Name,")
                Sqlstring.AppendLine(" " & Ft_IIF_Isnull("d.C01", "0") & " as Qty,")
                Sqlstring.AppendLine(" a.C02,")
                Sqlstring.AppendLine(Ft_IIF_Isnull("d.C04", "0") & " as PurQty,")
                Sqlstring.AppendLine(Ft_IIF_Isnull("x.C01", "''") & " as Unit,")
                Sqlstring.AppendLine("a.C03,a.C04, ")
                Sqlstring.AppendLine("a.C06,a.C05,")
                Sqlstring.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") & " as C05Name,")
                ' This half shows the fixed text in C17 instead of the stored value, although only
                ' rows with a non-empty C17 reach it.
                Sqlstring.AppendLine(" '組合品' as C17,'' as C17List,")
                Sqlstring.AppendLine(" b.C04 as kindid,")
                Sqlstring.AppendLine(" a.A01,a.A02,a.A03,")
                Sqlstring.AppendLine(" (" & Ft_IIF_Isnull("d.C01", "0") & "-a.C02) as intNo,")
                Sqlstring.AppendLine(" 0 as intYes,1 as intState,")
                Sqlstring.AppendLine(" e.C52 as EC52,e.C01 as 日期,e.c02 as 時間,")
                Sqlstring.AppendLine(" " & Ft_IIF_Isnull("d.C01", "0") & " as inv," & Ft_IIF_Isnull("d.C03", "0") & " as ord," & Ft_IIF_Isnull("d.C04", "0") & " as pur,")
                Sqlstring.AppendLine(" b.C09 as DefAmt")
                Sqlstring.AppendLine(",e.C01+e.C02 as 日期時間,e.C31+e.C32 as C31C32")
                Sqlstring.AppendLine(",e.C46 as EC46,e.C59 as EC59,e.C62 as EC62,e.C68 as EC68,e.C70 as EC70,e.C45 as EC45")
                Sqlstring.AppendLine(" From (((((TBB011LGR a left join TBA011 b on a.C01=b.A01)")
                Sqlstring.AppendLine(" left join TBA105 x on b.C07=x.A01)")
                Sqlstring.AppendLine(" left join TBA007 c on a.C05=c.A01)")
                Sqlstring.AppendLine(" left join " & Ft_TBB5_A01C01(by出貨倉庫代號, True) & " d on a.C01=d.A01)")
                Sqlstring.AppendLine(" left join TBB009L e on a.A01=E.A01)")
                Sqlstring.AppendLine(" where a.A01 in ('" & Strings.Left(strOrderA01, Len(strOrderA01) - 3) & "') ")
                Sqlstring.AppendLine(" and a.A02='" & Replace(byStore, "'", "''") & "'")
                Sqlstring.AppendLine(" and a.C17<>'' ")
                '2018/10/20 主排序加該工具自行排序
                Select Case ComboBoxSN.SelectedValue
                    Case "1"
                        Sqlstring.AppendLine("order by " & "日期時間 " & lkSort.Tag & ",EC52,a.A01,a.A03")
                    Case "2"
                        '2021/09/08選擇了資材及顯示資材後排列,資材為主要，後在為單號
                        If ComboC45.SelectedValue <> "" Then
                            If ComboC45.SelectedValue = "1" Then
                                Sqlstring.AppendLine("order by EC70 " & lkSort.Tag & ",EC52,(日期時間),a.A01,a.A03 ")
                            Else
                                Sqlstring.AppendLine("order by EC68 " & lkSort.Tag & ",EC52,(日期時間),a.A01,a.A03 ")
                            End If
                        Else

                            Sqlstring.AppendLine("order by (日期時間) " & lkSort.Tag & ",EC52,a.A01,a.A03")
                        End If
                    Case "3"
                        '2023/04/06 請款總日
                        Sqlstring.AppendLine("order by " & "C31C32 " & lkSort.Tag & ",EC52,(日期時間),a.A01,a.A03 ")
                    Case "4"
                        Sqlstring.AppendLine("order by " & "EC46 " & lkSort.Tag & ",EC52,(日期時間),a.A01 ")
                    Case "5"
                        Sqlstring.AppendLine("order by " & "EC59 " & lkSort.Tag & ", EC62 " & lkSort.Tag & ",EC52,(日期時間),a.A01,a.A03 ")
                    ' This branch handles any value not listed, including no selection, and sorts
                    ' by EC52 first.
                    Case Else
                        Sqlstring.AppendLine("order by " & "EC52 " & lkSort.Tag & ",(日期時間),a.A01,a.A03 ")
                End Select
                ' DataAdapter.Fill adds to the rows already in the table, so mydt2 is cleared
                ' first to keep earlier loads from piling up.
                mydt2.Clear()
                AdoConn1.objCmd.CommandText = Sqlstring.ToString
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt2)
                Dim msg As String = ""
                '下面庫存
                Dim tmpBusiness As New EZTSlogic.Business
                ' mydt2 and myTBB005 are handed to the business call, which runs after the fill
                ' and before the worker starts. msg is not read afterwards.
                tmpBusiness.pubCustOrderIn_getTBB005(AdoConn1, mydt2, myTBB005, msg)
                tmpBusiness = Nothing
                ' mainEditup chooses which worker runs. RunWorkerAsync throws if that worker is
                ' still busy, and the outer Catch passes this on as a raised error.
                If mainEditup = False Then
                    BackgroundWorkerBKCk.RunWorkerAsync()
                Else
                    '2018/10/13
                    BackgroundWorkerEdit.RunWorkerAsync()
                End If

            End If
            ' mydt2 holds the lines of every loaded order, but the view shows only the rows whose
            ' A01 equals byDailySaleNo. This is why a call with reload_db False can switch to
            ' another order without a new query.
            mydt2.DefaultView.RowFilter = "A01='" & Replace(byDailySaleNo, "'", "''") & "'"
            DataGridView2.DataSource = mydt2.DefaultView
            With DataGridView2
                If Fun_Days.PubItemImageShow = True Then
                    .Columns(0).Visible = True
                    If DataGridView2.Location.Y = 0 Then
                        .Columns(0).Width = Fun_Days.PuBigImageHight
                    Else
                        .Columns(0).Width = 60
                    End If
                Else
                    .Columns(0).Visible = False
                End If

                '2019/01/15 顯示英文或是日文
                If .Tag = "" Then
                    .Tag = "1"
                    .Columns(0).HeaderText = Fun_frmAuto.fw("商品")
                    .Columns(1).HeaderText = Fun_frmAuto.fw("販售")
                    .Columns(2).HeaderText = Fun_frmAuto.fw("名稱")
                    .Columns(3).HeaderText = Fun_frmAuto.fw("庫存")
                    .Columns(4).HeaderText = Fun_frmAuto.fw("訂單量")
                    .Columns(5).HeaderText = Fun_frmAuto.fw("採購未到")
                    .Columns(6).HeaderText = Fun_frmAuto.fw("單位")
                    .Columns(7).HeaderText = Fun_frmAuto.fw("單價")
                    .Columns(8).HeaderText = Fun_frmAuto.fw("金額")
                    .Columns(9).HeaderText = Fun_frmAuto.fw("折%")
                    .Columns(10).HeaderText = Fun_frmAuto.fw("販售員")
                    .Columns(11).HeaderText = Fun_frmAuto.fw("服務員")
                    .Columns(12).HeaderText = Fun_frmAuto.fw("組合品")
                    .Columns(13).HeaderText = Fun_frmAuto.fw("明細")
                    .Columns(14).HeaderText = Fun_frmAuto.fw("商品分類")
                    .Columns(18).HeaderText = Fun_frmAuto.fw("缺貨")
                    .Columns(19).HeaderText = Fun_frmAuto.fw("配貨(debug)")
                    .Columns(20).HeaderText = Fun_frmAuto.fw("狀態")
                End If

                ' The name column is given two of seven equal shares of DataGridView1's width
                ' after GC_orderItemMode is taken off. For example, a width of 800 and a
                ' GC_orderItemMode of 100 give 100 per share, so column 2 gets 200.
                Dim clmwith As Integer = Int((Me.DataGridView1.Width - GC_orderItemMode) / 7)
                .RowHeadersWidth = 25
                '-------------------------採serchBut時，會重新整理第一列--------------
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).Width = RoundS(clmwith * 2, 0)

                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' Helper and sort columns from 13 to 35 are hidden by position. Columns 10 and 14
                ' are hidden as well, while column 12 is shown only when PuC703 is "A".
                .Columns(10).Visible = False
                .Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(14).Visible = False
                .Columns(15).Visible = False
                .Columns(16).Visible = False
                .Columns(17).Visible = False
                .Columns(18).Visible = False
                .Columns(19).Visible = False
                .Columns(20).Visible = False
                .Columns(21).Visible = False
                .Columns(22).Visible = False
                .Columns(23).Visible = False
                .Columns(24).Visible = False
                .Columns(25).Visible = False
                .Columns(26).Visible = False
                .Columns(27).Visible = False
                .Columns(13).Visible = False

                ''''''''''''''''''''''''''''''''''''''''''
                'PA 銷貨選單可輸入份數
                ''''''''''''''''''''''''''''''''''''''''''
                .Columns(28).Visible = False '份數
                .Columns(29).Visible = False '_PA 要扣除
                .Columns(30).Visible = False '_PB 用庫存
                .Columns(31).Visible = False
                .Columns(32).Visible = False
                .Columns(33).Visible = False
                .Columns(34).Visible = False
                .Columns(35).Visible = False

                '2018/10/05
                '隱藏單位欄位
                If PuC101 = "B" Then .Columns(6).Visible = False

                '配品資訊欄位隱藏
                If PuC703 = "A" Then
                    .Columns(12).Visible = True
                Else
                    .Columns(12).Visible = False
                End If

                ' Clicking a header never re-sorts the grid, because the order comes from the SQL.
                ' Columns 3, 4, 5, 7, 8 and 9 are numeric and take the PubNumericGrid format.
                For i = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case 3, 4, 5, 7, 8, 9
                            .Columns(i).DefaultCellStyle.Format = Fun_Days.PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case 1
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next i
                '-----------------商品資料 2019/10/19
                Try
                    ' Each row's image file is found as Apppath\Image\Item followed by its C01,
                    ' with no extension added. Rows without a file get the NotImages resource. Any
                    ' exception ends this loop and is ignored, so the rows after it keep no image.
                    If PubItemImageShow = True Then
                        .Columns(0).Visible = True
                        If DataGridView2.Location.Y = 0 Then
                            .Columns(0).Width = Fun_Days.PuBigImageHight
                        Else
                            .Columns(0).Width = 60
                        End If

                        For i = 0 To DataGridView2.Rows.Count - 1
                            Dim strImage As Object = Apppath & "\Image\Item" & DataGridView2.Rows(i).Cells(1).Value
                            If My.Computer.FileSystem.FileExists(strImage) Then
                                Dim _Bytes() As Byte ' 用來宣告檔案大小的 Byte 變數(array)
                                _Bytes = My.Computer.FileSystem.ReadAllBytes(strImage)
                                ' The MemoryStream is left open, which Image.FromStream needs for
                                ' as long as the image is in use.
                                Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream(_Bytes)
                                DataGridView2.Rows(i).Cells(0).Value = Image.FromStream(ms)
                            Else
                                '如沒有圖檔時，給一張NotImages.ico 2020/05/14，6/15
                                DataGridView2.Rows(i).Cells(0).Value = My.Resources.NotImages
                            End If
                        Next
                    End If
                Catch ex As Exception

                End Try
                Try
                    For i = 0 To DataGridView2.Rows.Count - 1
                        ' The row colour follows intState in column 20: 2 uses Alertcolor, 3 pink,
                        ' 4 light coral, and anything else white. The selection colour is set the
                        ' same, so selecting a row does not hide its state.
                        If DataGridView2.Rows(i).Cells(20).Value.ToString = "2" Then
                            DataGridView2.Rows(i).DefaultCellStyle.BackColor = Fun_Days.Alertcolor
                            DataGridView2.Rows(i).DefaultCellStyle.SelectionBackColor = Fun_Days.Alertcolor
                        ElseIf DataGridView2.Rows(i).Cells(20).Value.ToString = "3" Then
                            DataGridView2.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                            DataGridView2.Rows(i).DefaultCellStyle.SelectionBackColor = Color.Pink
                        ElseIf DataGridView2.Rows(i).Cells(20).Value.ToString = "4" Then
                            DataGridView2.Rows(i).DefaultCellStyle.BackColor = Color.LightCoral
                            DataGridView2.Rows(i).DefaultCellStyle.SelectionBackColor = Color.LightCoral
                        Else
                            DataGridView2.Rows(i).DefaultCellStyle.BackColor = Color.White
                            DataGridView2.Rows(i).DefaultCellStyle.SelectionBackColor = Color.White
                        End If
                    Next
                    DataGridView2.Refresh()
                Catch ex As Exception

                End Try
            End With
        Catch ex As Exception
            ' Any failure above is raised again to the caller as error number 1.
            tbByDaily.Dispose()
            Err.Description = Err.Description
            Err.Raise(1, , )
        End Try
    End Sub
    '========================================================================================================
    Private Sub subItemAllot(ByRef tbItem As DataTable, ByRef tbOrder As DataTable)
        ' Both tables are changed in place: tbItem gets new intYes, intState and C01Name values,
        ' and tbOrder gets a raised intState.
        Dim intPos As Integer = 0
        Dim i As Integer
        Dim strA01 As String
        Dim strC01 As String
        Dim intQty As Integer
        Dim j As Integer
        ' Each outer row starts again from its own Qty and overwrites intYes for every row with
        ' the same C01. When an item appears on several rows, the pass for its last row sets the
        ' final values.
        For i = 0 To tbItem.Rows.Count - 1
            strA01 = tbItem.Rows(i)("A01")
            strC01 = tbItem.Rows(i)("C01")
            intQty = tbItem.Rows(i)("Qty")
            For j = 0 To tbItem.Rows.Count - 1
                If tbItem.Rows(j)("C01") = strC01 Then
                    ' Stock is handed out in table order. For example, a Qty of 5 over rows
                    ' needing 3, 4 and 2 gives the first row 3 (leaving 2), the second row 2
                    ' (leaving -2) and the third row 0.
                    If intQty >= tbItem.Rows(j)("C02") Then
                        intQty = intQty - tbItem.Rows(j)("C02")
                        tbItem.Rows(j)("intYes") = tbItem.Rows(j)("C02")
                    Else
                        If intQty <= 0 Then
                            tbItem.Rows(j)("intYes") = 0
                        Else
                            tbItem.Rows(j)("intYes") = intQty
                            intQty = intQty - tbItem.Rows(j)("C02")
                        End If
                    End If
                    ' intNo comes from the query as this row's own stock minus C02, regardless of
                    ' what earlier rows took. A short row becomes state 3 when PurQty covers C02
                    ' and 4 when it does not. A row that is not short but was only partly allotted
                    ' becomes 2.
                    If tbItem.Rows(j)("intNo") < 0 Then
                        If CDBL_X(tbItem.Rows(j)("PurQty") & "") >= CDBL_X(tbItem.Rows(j)("C02") & "") Then
                            '採購中
                            tbItem.Rows(j)("intState") = 3
                        Else
                            tbItem.Rows(j)("intState") = 4
                        End If
                    Else
                        If CDBL_X(tbItem.Rows(j)("C02") & "") <> CDBL_X(tbItem.Rows(j)("intYes") & "") Then
                            tbItem.Rows(j)("intState") = 2
                        End If
                    End If
                End If
            Next j
            ' Order rows are only ever raised, never lowered. Each one ends with the highest
            ' intState of the item rows that share its A01.
            For j = 0 To tbOrder.Rows.Count - 1
                '先把tbOrder的狀態值改為跟tbItem一樣的狀態值
                If tbOrder.Rows(j)("A01") = strA01 Then
                    If tbOrder.Rows(j)("intState") < tbItem.Rows(i)("intState") Then
                        tbOrder.Rows(j)("intState") = tbItem.Rows(i)("intState")
                    End If
                End If
            Next
            ' Any earlier note starting at pub_缺 or pub_缺def is cut off first, so repeated runs do
            ' not stack notes. intPos is taken as a 1-based position, and zero means no note was
            ' found.
            If tbItem.Rows(i)("C01Name") & "" <> "" Then
                '含"缺"字說明
                intPos = InStr_fw(tbItem.Rows(i)("C01Name"), pub_缺)
                If intPos = 0 Then
                    intPos = InStr_fw(tbItem.Rows(i)("C01Name"), pub_缺def)
                End If
                If intPos <> 0 Then
                    tbItem.Rows(i)("C01Name") = Strings.Left(tbItem.Rows(i)("C01Name"), intPos - 1)
                End If
                Dim douData As Double = 0
                ' A new note is added only when stock is below C02. For example, a Qty of 2 and a
                ' C02 of 5 give -3, so the name gets pub_缺, then "3", then "}".
                douData = Convert.ToDouble(tbItem.Rows(i)("Qty")) - Convert.ToDouble(tbItem.Rows(i)("C02"))
                If douData < 0 Then
                    tbItem.Rows(i)("C01Name") = tbItem.Rows(i)("C01Name") & pub_缺 & Math.Abs(Convert.ToDouble(douData)).ToString & "}"
                End If
            End If
        Next
    End Sub
#End Region
End Class
